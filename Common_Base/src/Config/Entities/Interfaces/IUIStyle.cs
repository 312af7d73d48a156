/*
 * Defines the visual style as paired setters and getters: fonts as FontJN, colours as ColorJN,
 * plus one int border size. Groups cover default and control fonts, font and back colours for
 * panels and input fields, button appearance per state, chart colours, start page styling and main
 * frame styling. Three getters return plain System.Drawing types and have no setter here, so
 * implementers must produce them from their own state. EignungUtil reads the four WuZ chart
 * colours to colour Eignung ratings, so those getters feed that mapping.
 */
using EvraRia.Drawing;
using System.Drawing;

namespace Common_Base.Config.Entities.Interfaces {
    public interface IUIStyle {
        /// <summary>
        /// Default font; the bold, underline and family getters below have no setters of their own.
        /// </summary>
        void setFontDefault(FontJN value);

        FontJN getFontDefault();

        /// <summary>
        /// Returns System.Drawing.Font rather than FontJN; only this and getFontDefaultUnderline do
        /// so.
        /// </summary>
        Font getFontDefaultBold();

        Font getFontDefaultUnderline();

        /// <summary>
        /// Only FontFamily-typed member, and like the two getters above it has no setter.
        /// </summary>
        FontFamily getFontDefaultFamily();

        void setFontInputField(FontJN value);

        FontJN getFontInputField();

        void setFontGroupBoxTitle(FontJN value);

        FontJN getFontGroupBoxTitle();

        void setFontButton(FontJN value);

        FontJN getFontButton();

        void setFontButtonNavigation(FontJN value);

        FontJN getFontButtonNavigation();

        void setFontHeader1(FontJN value);

        FontJN getFontHeader1();

        void setFontSmall(FontJN value);

        FontJN getFontSmall();

        void setFontBig(FontJN value);

        FontJN getFontBig();

        void setFontTextControl(FontJN value);

        FontJN getFontTextControl();

        /// <summary>
        /// Font colours follow; Label and Panel1 to Panel4 get colours here but no font of their
        /// own.
        /// </summary>
        void setFontColorDefault(ColorJN value);

        ColorJN getFontColorDefault();

        void setFontColorLabel(ColorJN value);

        ColorJN getFontColorLabel();

        void setFontColorInputField(ColorJN value);

        ColorJN getFontColorInputField();

        void setFontColorGroupBoxTitle(ColorJN value);

        ColorJN getFontColorGroupBoxTitle();

        void setFontColorButton(ColorJN value);

        ColorJN getFontColorButton();

        void setFontColorButtonNavigation(ColorJN value);

        ColorJN getFontColorButtonNavigation();

        void setFontColorHeader1(ColorJN value);

        ColorJN getFontColorHeader1();

        /// <summary>
        /// Panel font colours share their numbering 1 to 4 with the BackColorPanel entries below.
        /// </summary>
        void setFontColorPanel1(ColorJN value);

        ColorJN getFontColorPanel1();

        void setFontColorPanel2(ColorJN value);

        ColorJN getFontColorPanel2();

        void setFontColorPanel3(ColorJN value);

        ColorJN getFontColorPanel3();

        void setFontColorPanel4(ColorJN value);

        ColorJN getFontColorPanel4();

        /// <summary>
        /// Back colours for controls, numbered panels, input fields and buttons start here.
        /// </summary>
        void setBackColorControl(ColorJN value);

        ColorJN getBackColorControl();

        void setBackColorPanel1(ColorJN value);

        ColorJN getBackColorPanel1();

        void setBackColorPanel2(ColorJN value);

        ColorJN getBackColorPanel2();

        void setBackColorPanel3(ColorJN value);

        ColorJN getBackColorPanel3();

        void setBackColorPanel4(ColorJN value);

        ColorJN getBackColorPanel4();
            
        void setBackColorInputField(ColorJN value);

        ColorJN getBackColorInputField();

        /// <summary>
        /// Separate back colour for mandatory input fields, alongside the normal input field back
        /// colour.
        /// </summary>
        void setBackColorInputFieldMandatory(ColorJN value);

        ColorJN getBackColorInputFieldMandatory();

        void setBackColorButton(ColorJN value);

        ColorJN getBackColorButton();

        void setBackColorButtonNavigation(ColorJN value);

        ColorJN getBackColorButtonNavigation();

        /// <summary>
        /// Border colours exist only for the plain button and the navigation button.
        /// </summary>
        void setBorderColorButton(ColorJN value);

        ColorJN getBorderColorButton();

        void setBorderColorButtonNavigation(ColorJN value);

        ColorJN getBorderColorButtonNavigation();

        /// <summary>
        /// Button state colours: five values each, two gradient colours, fore, frame and frame
        /// shadow, repeated for Selected, Deselected, Enabled and Disabled.
        /// </summary>
        void setButtonSelectedBackGradientColor_Selected(ColorJN value);

        ColorJN getButtonSelectedBackGradientColor_Selected();

        void setButtonSelectedBackGradientMainColor_Selected(ColorJN value);

        ColorJN getButtonSelectedBackGradientMainColor_Selected();

        void setButtonForeColor_Selected(ColorJN value);

        ColorJN getButtonForeColor_Selected();

        void setButtonFrameColor_Selected(ColorJN value);

        ColorJN getButtonFrameColor_Selected();

        void setButtonFrameShadowColor_Selected(ColorJN value);

        ColorJN getButtonFrameShadowColor_Selected();

        /// <summary>
        /// Deselected set, with the same five members as the Selected set above.
        /// </summary>
        void setButtonSelectedBackGradientColor_Deselected(ColorJN value);

        ColorJN getButtonSelectedBackGradientColor_Deselected();

        void setButtonSelectedBackGradientMainColor_Deselected(ColorJN value);

        ColorJN getButtonSelectedBackGradientMainColor_Deselected();

        void setButtonForeColor_Deselected(ColorJN value);

        ColorJN getButtonForeColor_Deselected();

        void setButtonFrameColor_Deselected(ColorJN value);

        ColorJN getButtonFrameColor_Deselected();

        void setButtonFrameShadowColor_Deselected(ColorJN value);

        ColorJN getButtonFrameShadowColor_Deselected();

        /// <summary>
        /// Enabled set, with the same five members as the sets above.
        /// </summary>
        void setButtonSelectedBackGradientColor_Enabled(ColorJN value);

        ColorJN getButtonSelectedBackGradientColor_Enabled();

        void setButtonSelectedBackGradientMainColor_Enabled(ColorJN value);

        ColorJN getButtonSelectedBackGradientMainColor_Enabled();

        void setButtonForeColor_Enabled(ColorJN value);

        ColorJN getButtonForeColor_Enabled();

        void setButtonFrameColor_Enabled(ColorJN value);

        ColorJN getButtonFrameColor_Enabled();

        void setButtonFrameShadowColor_Enabled(ColorJN value);

        ColorJN getButtonFrameShadowColor_Enabled();

        /// <summary>
        /// Disabled set, with the same five members, last of the four states.
        /// </summary>
        void setButtonSelectedBackGradientColor_Disabled(ColorJN value);

        ColorJN getButtonSelectedBackGradientColor_Disabled();

        void setButtonSelectedBackGradientMainColor_Disabled(ColorJN value);

        ColorJN getButtonSelectedBackGradientMainColor_Disabled();

        void setButtonForeColor_Disabled(ColorJN value);

        ColorJN getButtonForeColor_Disabled();

        void setButtonFrameColor_Disabled(ColorJN value);

        ColorJN getButtonFrameColor_Disabled();

        void setButtonFrameShadowColor_Disabled(ColorJN value);

        ColorJN getButtonFrameShadowColor_Disabled();

        /// <summary>
        /// Only int-valued setting in this contract; all others are FontJN, ColorJN or getter-only
        /// drawing types.
        /// </summary>
        void setBorderSizeButtonNavigation(int value);

        int getBorderSizeButtonNavigation();

        /// <summary>
        /// Chart colours start here, some named by colour and some by chart content.
        /// </summary>
        void setChartColorBLAU(ColorJN value);

        ColorJN getChartColorBLAU();

        void setChartColorGELB(ColorJN value);

        ColorJN getChartColorGELB();

        void setChartColorWEINROT(ColorJN value);

        ColorJN getChartColorWEINROT();

        void setChartColorGRUEN(ColorJN value);

        ColorJN getChartColorGRUEN();

        /// <summary>
        /// EignungUtil maps STARK_GEEIGNET to this colour.
        /// </summary>
        void setChartColorWuZGRUEN(ColorJN value);

        ColorJN getChartColorWuZGRUEN();

        /// <summary>
        /// EignungUtil maps GEEIGNET to this colour.
        /// </summary>
        void setChartColorWuZGELB(ColorJN value);

        ColorJN getChartColorWuZGELB();

        /// <summary>
        /// EignungUtil maps NICHT_GEEIGNET to this colour.
        /// </summary>
        void setChartColorWuZROT(ColorJN value);

        ColorJN getChartColorWuZROT();

        /// <summary>
        /// EignungUtil returns this colour for every Eignung value other than its three matched
        /// cases.
        /// </summary>
        void setChartColorWuZGRAU(ColorJN value);

        ColorJN getChartColorWuZGRAU();

        void setChartColorGELB_ORANGE(ColorJN value);

        ColorJN getChartColorGELB_ORANGE();

        /// <summary>
        /// Content-named chart colours follow, for products, existing BU coverage, real
        /// contribution, tax savings and severe illness provision.
        /// </summary>
        void setChartColorUMGESETZTE_RentenProdukte(ColorJN value);

        ColorJN getChartColorUMGESETZTE_RentenProdukte();

        void setChartColorBESTEHENDE_BU_VERSORGUNG(ColorJN value);

        ColorJN getChartColorBESTEHENDE_BU_VERSORGUNG();

        void setChartColorUMGESETZTE_KapitalProdukte(ColorJN value);

        ColorJN getChartColorUMGESETZTE_KapitalProdukte();

        void setChartColorREALBEITRAG(ColorJN value);

        ColorJN getChartColorREALBEITRAG();

        void setChartColorSTEUERERSPARNIS(ColorJN value);

        ColorJN getChartColorSTEUERERSPARNIS();

        void setChartColorSchwereKrankheitenVorsorge(ColorJN value);

        ColorJN getChartColorSchwereKrankheitenVorsorge();

        /// <summary>
        /// Further bold and big fonts for inputs and labels, set separately from the base fonts
        /// above.
        /// </summary>
        void setFontInputBoldBig(FontJN value);

        FontJN getFontInputBoldBig();

        void setFontInputBold(FontJN value);

        FontJN getFontInputBold();

        void setFontLabelBoldBig(FontJN value);

        FontJN getFontLabelBoldBig();

        /// <summary>
        /// Panel7 is the only back colour numbered past 4 in this contract.
        /// </summary>
        void setBackColorPanel7(ColorJN value);

        ColorJN getBackColorPanel7();

        /// <summary>
        /// Navigation button font for the selected state, next to the plain navigation font above.
        /// </summary>
        void setFontButtonNavigation_Selected(FontJN value);

        FontJN getFontButtonNavigation_Selected();

        /// <summary>
        /// Info button colours: two gradient colours, frame and frame shadow, with no state
        /// variants unlike the main buttons.
        /// </summary>
        void setInfoButtonSelectedBackGradientColor(ColorJN value);

        ColorJN getInfoButtonSelectedBackGradientColor();

        void setInfoButtonSelectedBackGradientMainColor(ColorJN value);

        ColorJN getInfoButtonSelectedBackGradientMainColor();

        void setInfoButtonFrameColor(ColorJN value);

        ColorJN getInfoButtonFrameColor();

        void setInfoButtonFrameShadowColor(ColorJN value);

        ColorJN getInfoButtonFrameShadowColor();

        /// <summary>
        /// Start page product labels have separate fore colours for mouse-over and default, and
        /// share one font.
        /// </summary>
        void setForeColorStartseiteProductLabelsOnMouseOver(ColorJN value);

        ColorJN getForeColorStartseiteProductLabelsOnMouseOver();

        void setForeColorStartseiteProductLabelsDefault(ColorJN value);

        ColorJN getForeColorStartseiteProductLabelsDefault();

        void setFontStartseiteProductLabels(FontJN value);

        FontJN getFontStartseiteProductLabels();

        /// <summary>
        /// Start page header and subheader each get a fore colour here and a font below.
        /// </summary>
        void setForeColorStartseiteProductHeader(ColorJN value);

        ColorJN getForeColorStartseiteProductHeader();

        void setForeColorStartseiteProductSubHeader(ColorJN value);

        ColorJN getForeColorStartseiteProductSubHeader();

        void setFontStartseiteProductHeader(FontJN value);

        FontJN getFontStartseiteProductHeader();

        void setFontStartseiteProductSubHeader(FontJN value);

        FontJN getFontStartseiteProductSubHeader();

        /// <summary>
        /// Two back colours for the start page panel headers.
        /// </summary>
        void setBackColorStartseitePanelHeader1(ColorJN value);

        ColorJN getBackColorStartseitePanelHeader1();

        void setBackColorStartseitePanelHeader2(ColorJN value);

        ColorJN getBackColorStartseitePanelHeader2();

        /// <summary>
        /// Main frame button font colour; the font itself is set through setFontButtonMainframe
        /// below.
        /// </summary>
        void setFontColorButtonMainframe(ColorJN value);

        ColorJN getFontColorButtonMainframe();

        void setBackColorMenustrip(ColorJN value);

        ColorJN getBackColorMenustrip();

        void setFontButtonMainframe(FontJN value);

        FontJN getFontButtonMainframe();

        void setBackColorStartseiteLogo(ColorJN value);

        ColorJN getBackColorStartseiteLogo();

        void setFontColorTextMainframe(ColorJN value);

        ColorJN getFontColorTextMainframe();

        /// <summary>
        /// Getter precedes its setter here, reversed from every other pair in this contract.
        /// </summary>
        ColorJN getFontColorLabelWarning();

        void setFontColorLabelWarning(ColorJN value);
    }
}
