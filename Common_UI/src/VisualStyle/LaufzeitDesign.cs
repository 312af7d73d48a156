/*
 * Applies a runtime visual style to a WinForms control tree, using keywords stored in each
 * control's Tag and fonts and colors read from an IUIStyle. designControls starts a depth-first
 * walk in setControlPropertys, which reads each control's tags, honours the two ignore markers and
 * calls setStandardStyle on the control before its children. setStandardStyle runs a long chain of
 * independent type checks and tag checks, and later assignments overwrite earlier ones. A local
 * flag records whether any branch styled the control; if none did, the style's control back color
 * is used. The transparent and parent-back-color tags are applied last, and resizeButton scales
 * the height of text buttons to match their point font size.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Common_Core.Util;
using Common_Base.Config.Entities;
using Steema.TeeChart;
using Infragistics.Win.Misc;
using Common_Base.Config.Entities.Interfaces;
using Common_UI.Components;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Config;
using Common_UI.Components.Grids;
using TXTextControl;
using Common_Base_Calc.Exceptions;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Input;

namespace Common_UI.VisualStyle
{
    /// <summary>
    /// Stateless holder of tag keywords and static styling routines; all state is on the controls
    /// themselves (Font, colors, Appearance, Size, Visible) and in the IUIStyle passed in.
    /// </summary>
    public class LaufzeitDesign
    {
        // Tag-Inhalte für Controls (in Kleinbuchstaben)
        public const string IGNORE = "ignore";
        /// <summary>
        /// Unlike IGNORE, which skips only the control's own styling and still visits its children,
        /// this stops the walk for the whole subtree; it is only checked when IGNORE is absent, so
        /// a Tag with both behaves like IGNORE.
        /// </summary>
        public const string IGNORE_ALL = "ignore_all";
        /// <summary>
        /// Reach differs per keyword: dekoPanel1 and dekoPanel7 act only on UltraPanel, dekoPanel3
        /// on UserControl, SplitContainer, SplitterPanel and UltraPanel, while dekoPanel2 and
        /// dekoPanel4 act on any control type.
        /// </summary>
        public const string DEKO_PANEL1 = "dekoPanel1";
        public const string DEKO_PANEL2 = "dekoPanel2";
        public const string DEKO_PANEL3 = "dekoPanel3";
        public const string DEKO_PANEL4 = "dekoPanel4";
        public const string DEKO_PANEL7 = "dekoPanel7";
        public const string HEADER_TEXT1 = "headerText1";
        /// <summary>
        /// Switches input controls to the mandatory back color; read by the combo, percentage,
        /// numeric, currency, text and date-time branches, some of which skip it when the control
        /// is ReadOnly.
        /// </summary>
        public const string INPUT_MANDATORY = "inputMandatory";
        /// <summary>
        /// These two are evaluated after every other branch and after the fallback back color, so
        /// they win; when both are present the parent's back color is applied last and wins.
        /// </summary>
        public const string TRANSPARENT = "transparent";
        public const string USE_PARENT_BACKCOLOR = "useParentBackColor";
        /// <summary>
        /// Button styles with standard colors and font; buttonDefaultWithColor sets font, fore and
        /// border color but leaves the back color untouched.
        /// </summary>
        public const string BUTTON_DEFAULT = "buttonDefault";
        public const string BUTTON_DEFAULT_WITHCOLOR = "buttonDefaultWithColor";
        public const string LABEL_BOLD = "labelBold";
        public const string LABEL_BOLD_BIG = "labelBoldBig";
        public const string LABEL_BOLD2 = "labelBold2";
        public const string LABEL_WARNING = "labelWarning";
        public const string LABEL_WARNING_TOP = "labelWarningTop";
        public const string LABEL_WARNING_BOLD = "labelWarningBold";   
        /// <summary>
        /// small is read by RadioButton and UltraLabel, bold by UltraCheckEditor and RadioButton,
        /// big only by UltraLabel.
        /// </summary>
        public const string SMALL = "small";
        public const string BOLD = "bold";
        public const string BIG = "big";
        /// <summary>
        /// Icon-only buttons: each makes the button a 22 by 22 flat borderless image with no tab
        /// stop.
        /// </summary>
        public const string CALC_BUTTON = "calcButton";
        public const string INFO_BUTTON = "infoButton";
        public const string DETAIL_BUTTON = "detailButton";
        public const string PRINT_BUTTON = "printButton";
        public const string TARIFFINDER_BUTTON = "tariffinderButton";
        public const string DETAILINFO_BUTTON = "detailInfoButton";
        /// <summary>
        /// Text-plus-icon buttons: standard button colors, image aligned left, then the height is
        /// scaled by resizeButton.
        /// </summary>
        public const string CALC_BUTTON_BIG = "calcButtonBig";
        public const string PRINT_BUTTON_BIG = "printButtonBig";
        public const string DETAIL_BUTTON_BIG = "detailButtonBig";
        public const string INFO_BUTTON_BIG = "infoButtonBig";
        public const string TARIFFINDER_BUTTON_BIG = "tariffinderButtonBig";
        public const string DETAILINFO_BUTTON_BIG = "detailInfoButtonBig";
        /// <summary>
        /// Used by the percentage, numeric and currency editors to swap in the bold input fonts.
        /// </summary>
        public const string INPUT_BOLD_BIG = "inputfieldBoldFontBig";
        public const string INPUT_BOLD = "inputfieldBoldFont";
        /// <summary>
        /// The tag text must match this value exactly as written, capitals included, because tags
        /// are compared as they come out of the split.
        /// </summary>
        public const string LABEL_STARTSEITE = "LABEL_STARTSEITE";
        public const string STARTSEITEPRODUKTGRUPPEHEADER = "startseiteProduktGruppeHeader";
        public const string STARTSEITEPRODUKTGRUPPESUBHEADER = "startseiteProduktGruppeSubHeader";       
        public const string STARTSEITEPANELHEADER1 = "startseitePanelHeader1";
        public const string STARTSEITEPANELHEADER2 = "startseitePanelHeader2";
        /// <summary>
        /// Only sets fore color, font, flat mode and left/middle alignment; any back color comes
        /// from the untagged or other branches.
        /// </summary>
        public const string BUTTONMAINFRAME = "buttonMainframe";
        public const string MENUSTRIP = "menustrip";
        public const string STARTSEITELOGO = "startseitelogo";
        /// <summary>
        /// Read by UltraComboEditor and UltraLabel; both use the input back color with the
        /// mainframe text color and the bold input font.
        /// </summary>
        public const string TEXTMAINFRAME = "textMainframe";
        public const string LABEL_UNDERLINE = "labelUnderline";
        public const string LABEL_TOP = "labelTop";
        public const string LABEL_MIDDLE = "labelMiddle";
        public const string LABEL_MIDDLERIGHT = "labelMiddleRight";
        public const string LABEL_BOLD_CENTER = "labelBoldCenter";
        public const string LABEL_BOLD_TOPCENTER = "labelBoldTopCenter";

        #region Static desinme methods

        /// <summary>
        /// Public entry point; styles the given control and every descendant with the given style.
        /// </summary>
        public static void designControls(Control c, IUIStyle style)
        {
            setControlPropertys(c, style);
        }

        /// <summary>
        /// Recursive worker; the parent is styled before its children, so a child tagged
        /// useParentBackColor sees the parent's already-updated back color.
        /// </summary>
        private static void setControlPropertys(Control c, IUIStyle style)
        {
            // Suspending layout batches the many Font and Size changes below into a single later
            // layout pass.
            c.SuspendLayout();

            IListJN<string> tags = getTags(c);

            // Tags are read once here only to decide whether to style this control;
            // setStandardStyle reads them again itself.
            if (!tags.contains(IGNORE))
            {

                // The early return must resume layout itself, otherwise the suspend above would
                // stay unbalanced.
                if (tags.contains(IGNORE_ALL)) { c.ResumeLayout(false); return; }

                setStandardStyle(c, style);


            }

            // Children are processed even when this control carries IGNORE; only IGNORE_ALL cuts
            // off the subtree.
            foreach (Control subC in c.Controls)
            {
                // The child is suspended here and again inside the recursive call; both are
                // resumed, so the suspend counts stay balanced.
                subC.SuspendLayout();
                setControlPropertys(subC, style);
                subC.ResumeLayout(false);

                // ResumeLayout(false) does not lay out, so panel client areas are laid out
                // explicitly after their contents were restyled.
                if (subC is UltraPanelClientArea) { subC.PerformLayout(); }
            }

            // Resumed without an immediate layout; the parent's own resume or a later event
            // triggers it.
            c.ResumeLayout(false);
        }

        /// <summary>
        /// Das behebt Fehler bei UserControls. Dort wird verhindert dass bestimmte Design-Eigenschaften erkannt werden
        /// </summary>
        /// <param name="c"></param>
        public static void setStandardStyle(Control c, IUIStyle style)
        {
            // An empty list means the Tag was null, which several branches treat as "no explicit
            // design" and reset to defaults.
            IListJN<string> tags = getTags(c);

            // Set by every type branch that handles the control; if it stays false the generic
            // back color is applied near the end.
            bool controlWasAlreadyDesigned = false;

            // Falls kein Design explizietes gesetzt ist, Control zurüclsetzen
            if (tags.size() == 0 && !(c is UltraCurrencyEditor) && !(c is UltraNumericEditor)
               && !(c is UltraPanelClientArea))
            {
                // Untagged controls get the default font and color first; numeric, currency and
                // panel client areas are left alone here, and later type branches may overwrite
                // these values.
                c.Font = (Font)style.getFontDefault();
                c.ForeColor = (Color)style.getFontColorDefault();
            }
          

            // Rich text control from TXTextControl gets its own text font but the default fore
            // color.
            if (c is TXTextControl.TextControl)
            {
                c.ForeColor = (Color)style.getFontColorDefault();
                c.Font = (Font)style.getFontTextControl();
                controlWasAlreadyDesigned = true;
            }

            if (c is ToolStrip)
            {
                // MenuStrip derives from ToolStrip, so a menu strip first gets the bold font here
                // and then the default font in the next block.
                c.Font = style.getFontDefaultBold();
                controlWasAlreadyDesigned = true;
            }

            if (c is MenuStrip)
            {
                c.Font = (Font)style.getFontDefault();
                c.ForeColor = (Color)style.getFontColorDefault();
                c.BackColor = (Color)style.getBackColorMenustrip();
                controlWasAlreadyDesigned = true;
            }

            // Chart background is forced to transparent regardless of tags.
            if (c is TChart)
            {
                c.Font = (Font)style.getFontDefault();
                c.BackColor = System.Drawing.Color.Transparent;
                c.ForeColor = (Color)style.getFontColorDefault();
                controlWasAlreadyDesigned = true;
            }

            if (c is UltraTabPageControl)
            {
                c.Font = (Font)style.getFontDefault();

                // WinForms throws when a control does not accept a transparent back color, so the
                // failure is swallowed and the previous color stays.
                try { c.BackColor = System.Drawing.Color.Transparent; }
                catch { }
                
                c.ForeColor = (Color)style.getFontColorLabel();
                controlWasAlreadyDesigned = true;
            }

            if (c is UltraTabControl)
            {
                UltraTabControl tabcontrol = (UltraTabControl)c;
                // Only the active tab header is bolded; other tabs keep the default font set
                // below.
                tabcontrol.ActiveTabAppearance.FontData.BoldAsString = "True";
                tabcontrol.UseOsThemes = DefaultableBoolean.False; // OS-Themes bewirken Probleme mit Farben. 
                tabcontrol.BackColor = (Color)style.getBackColorControl();
                tabcontrol.Font = (Font)style.getFontDefault();
                tabcontrol.ForeColor = (Color)style.getFontColorDefault();
                controlWasAlreadyDesigned = true;
            }
            
            if (c is UltraCheckEditor)
            {
                UltraCheckEditor checkEditor = (UltraCheckEditor)c;
                checkEditor.Font = (Font)style.getFontDefault();
                
                checkEditor.Appearance.BackColor = System.Drawing.Color.Transparent;
                checkEditor.Appearance.ForeColor = (Color)style.getFontColorInputField();
                checkEditor.TextRenderingMode = TextRenderingMode.GDIPlus;
                // A new creation filter is attached each time the control is styled, replacing any
                // earlier one.
                checkEditor.CreationFilter = new Components.MultiLineCheckEditorCreationFilter();

                // Checked after the default font so that a bold tag overrides it.
                if (tags.contains(BOLD))
                {
                    checkEditor.Font = style.getFontDefaultBold();
                }


                controlWasAlreadyDesigned = true;
            }

            if (c is RadioButton)
            {
                c.Font = (Font)style.getFontDefault();
                c.BackColor = System.Drawing.Color.Transparent;
                c.ForeColor = (Color)style.getFontColorInputField();

                // Um eine kleinere Version ohne Linien zu simulieren
                if (tags.contains(SMALL))
                {
                    c.Font = (Font)style.getFontSmall();
                }


                // Runs after the small check, so a radio button tagged both small and bold ends up
                // with the default bold font.
                if (tags.contains(BOLD))
                {
                    c.Font = style.getFontDefaultBold();
                }


                controlWasAlreadyDesigned = true;

            }

            if (c is UltraComboEditor)
            {
                UltraComboEditor comboEditor = (UltraComboEditor)c;
                // Trimming is turned off so the full item text is kept instead of being cut.
                comboEditor.Appearance.TextTrimming = TextTrimming.None;
                comboEditor.Font = (Font)style.getFontInputField();
                // Input colors only for untagged combos; a combo with any other tag keeps its
                // colors but is still marked as styled, so the fallback back color is not applied.
                if (tags.size() == 0)
                {
                    comboEditor.BackColor = (Color)style.getBackColorInputField();
                    comboEditor.ForeColor = (Color)style.getFontColorInputField();
                }

                if (tags.contains(INPUT_MANDATORY))
                {
                    comboEditor.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    comboEditor.ForeColor = (Color)style.getFontColorInputField();
                }

                // Runs after the mandatory check, so textMainframe overrides both colors and also
                // replaces the input font with the bold one.
                if (tags.contains(TEXTMAINFRAME))
                {
                    comboEditor.BackColor = (Color)style.getBackColorInputField();
                    comboEditor.ForeColor = (Color)style.getFontColorTextMainframe();
                    comboEditor.Font = (Font)style.getFontInputBold();
                }
                
                controlWasAlreadyDesigned = true;
            }

            if (c is UltraGrid || c is Common_UI.Components.Grids.MainGrid)
            {
                // Both the control and the display layout appearance are made transparent so the
                // grid's parent shows through.
                UltraGrid grid = (UltraGrid)c;
                grid.Font = (Font)style.getFontDefault();
                grid.BackColor = System.Drawing.Color.Transparent;
                grid.DisplayLayout.Appearance.BackColor = System.Drawing.Color.Transparent;
                grid.ForeColor = (Color)style.getFontColorLabel();
                grid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
                grid.TextRenderingMode = TextRenderingMode.GDIPlus;
                controlWasAlreadyDesigned = true;
            }

            if (c is UltraGroupBox)
            {
                UltraGroupBox groupBox = (UltraGroupBox)c;

                groupBox.TextRenderingMode = TextRenderingMode.GDIPlus;
                // Name and size are copied from the group box title font separately into the
                // header appearance, which has its own font data.
                groupBox.HeaderAppearance.FontData.Name = style.getFontGroupBoxTitle().getFontValue().Name;
                groupBox.HeaderAppearance.FontData.SizeInPoints = style.getFontGroupBoxTitle().getFontValue().SizeInPoints;
                groupBox.HeaderAppearance.ForeColor = (Color)style.getFontColorGroupBoxTitle();

                groupBox.ForeColor = (Color)style.getFontColorGroupBoxTitle();
                groupBox.Font = (Font)style.getFontGroupBoxTitle();
                c.BackColor = System.Drawing.Color.Transparent;

                controlWasAlreadyDesigned = true;
            }

            if (c is UltraPictureBox)
            {
                // Every picture box gets the start-page logo back color, regardless of tags.
                c.BackColor = (Color)style.getBackColorStartseiteLogo();
                controlWasAlreadyDesigned = true;
            }

            // Hier explizit auf PercentageInput vor UserControl einfügen, da das PercentageInput auch ein UserControl ist!
            if (c is PercentageInput)
            {
                // A read-only percentage input keeps its current font and colors unless a tag
                // below sets them.
                bool isReadOnly = false;
                PercentageInput percentageInput = (PercentageInput)c;
                isReadOnly = percentageInput.ReadOnly;
                if (!isReadOnly)
                {
                    c.Font = (Font)style.getFontInputField();
                    c.BackColor = (Color)style.getBackColorInputField();
                    c.ForeColor = (Color)style.getFontColorInputField();
                }

                // Applied even when ReadOnly, unlike the text, date and currency editors, which
                // skip the mandatory color for read-only fields.
                if (tags.contains(INPUT_MANDATORY))
                {
                    c.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    c.ForeColor = (Color)style.getFontColorInputField();

                }
                if (tags.contains(INPUT_BOLD_BIG))
                {
                    c.Font = (Font)style.getFontInputBoldBig();

                }

                // When both bold tags are present, this check runs last, so the normal bold input
                // font wins over the big one.
                if (tags.contains(INPUT_BOLD))
                {
                    c.Font = (Font)style.getFontInputBold();

                }

                // Marked as styled so the UserControl branch below and the fallback do not touch
                // it again.
                percentageInput.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            // The explicit exclusion keeps percentage inputs, which are user controls, from being
            // overwritten with the plain control colors.
            if (c is UserControl && !(c is Common_UI.Components.Input.PercentageInput))
            {
                // Untagged user controls get the plain control back color; a user control with
                // unrelated tags keeps its colors.
                if (tags.size() == 0)
                {
                    c.BackColor = (Color)style.getBackColorControl();
                    c.ForeColor = (Color)style.getFontColorDefault();
                }


                if (tags.contains(DEKO_PANEL3))
                {
                    c.BackColor = (Color)style.getBackColorPanel3();
                    c.ForeColor = (Color)style.getFontColorPanel3();
                }

                controlWasAlreadyDesigned = true;
            }

            if (c is UltraNumericEditor)
            {
                // Font is set even for read-only editors; colors go through the Appearance object
                // so the editor draws them.
                c.Font = (Font)style.getFontInputField();

                UltraNumericEditor ultraNumeric = (UltraNumericEditor)c;
                if (tags.size() == 0 && !ultraNumeric.ReadOnly)
                {
                    ultraNumeric.Appearance.BackColor = (Color)style.getBackColorInputField();
                    ultraNumeric.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }

                // Sets the control's BackColor rather than the Appearance and ignores ReadOnly,
                // unlike the currency editor.
                if (tags.contains(INPUT_MANDATORY))
                {
                    c.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    c.ForeColor = (Color)style.getFontColorInputField();
                }

                // Applies input colors and the big bold font directly on the control, whether or
                // not it is read-only.
                if (tags.contains(INPUT_BOLD_BIG))
                {
                    c.BackColor = (Color)style.getBackColorInputField();
                    c.ForeColor = (Color)style.getFontColorInputField();
                    c.Font = (Font)style.getFontInputBoldBig();
                }

                // Colors only change when editable; the bold font is applied in every case.
                if (tags.contains(INPUT_BOLD))
                {
                    if (!ultraNumeric.ReadOnly)
                    {
                        ultraNumeric.Appearance.BackColor = (Color)style.getBackColorInputField();
                        ultraNumeric.Appearance.ForeColor = (Color)style.getFontColorInputField();
                    }
                    c.Font = (Font)style.getFontInputBold();
                }

                ultraNumeric.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            if (c is UltraCurrencyEditor)
            {
                // Every color change here goes through the Appearance and is skipped for read-only
                // editors, so read-only currency fields keep their colors but still get fonts.
                c.Font = (Font)style.getFontInputField();

                UltraCurrencyEditor ultraCurrency = (UltraCurrencyEditor)c;
                if (tags.size() == 0 && !ultraCurrency.ReadOnly)
                {
                    ultraCurrency.Appearance.BackColor = (Color)style.getBackColorInputField();
                    ultraCurrency.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }

                if (tags.contains(INPUT_MANDATORY) && !ultraCurrency.ReadOnly)
                {
                    ultraCurrency.Appearance.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    ultraCurrency.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }

                if (tags.contains(INPUT_BOLD_BIG))
                {
                    if (!ultraCurrency.ReadOnly)
                    {
                        ultraCurrency.Appearance.BackColor = (Color)style.getBackColorInputField();
                        ultraCurrency.Appearance.ForeColor = (Color)style.getFontColorInputField();
                    }
                    c.Font = (Font)style.getFontInputBoldBig();

                }

                // Runs after the big bold check, so with both tags the normal bold font wins.
                if (tags.contains(INPUT_BOLD))
                {
                    if (!ultraCurrency.ReadOnly)
                    {
                        ultraCurrency.Appearance.BackColor = (Color)style.getBackColorInputField();
                        ultraCurrency.Appearance.ForeColor = (Color)style.getFontColorInputField();
                    }
                    c.Font = (Font)style.getFontInputBold();

                }

                ultraCurrency.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            // Rich text boxes and tree views get the input font; colors only when untagged.
            if (c is RichTextBox)
            {
                c.Font = (Font)style.getFontInputField();

                if (tags.size() == 0)
                {
                    c.BackColor = (Color)style.getBackColorInputField();
                    c.ForeColor = (Color)style.getFontColorInputField();
                }

                controlWasAlreadyDesigned = true;
            }

            if (c is TreeView)
            {
                c.Font = (Font)style.getFontInputField();

                if (tags.size() == 0)
                {
                    c.BackColor = (Color)style.getBackColorInputField();
                    c.ForeColor = (Color)style.getFontColorInputField();
                }

                controlWasAlreadyDesigned = true;
            }


            // Text editors keep their current colors when ReadOnly; only the font is always
            // replaced.
            if (c is UltraTextEditor)
            {
                UltraTextEditor ultraText = (UltraTextEditor)c;
                ultraText.Font = (Font)style.getFontInputField();

                if (tags.size() == 0 && !ultraText.ReadOnly)
                {
                    ultraText.Appearance.BackColor = (Color)style.getBackColorInputField();
                    ultraText.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }

                // Placed after the untagged check so a mandatory tag overrides the plain input
                // colors.
                if (tags.contains(INPUT_MANDATORY) && !ultraText.ReadOnly)
                {
                    ultraText.Appearance.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    ultraText.Appearance.ForeColor = (Color)style.getFontColorInputField();
                }

                ultraText.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }






            // Same rules as the text editor, but colors are set on the control itself rather than
            // its Appearance.
            if (c is UltraDateTimeEditor)
            {
                UltraDateTimeEditor ultraDateTime = (UltraDateTimeEditor)c;
                ultraDateTime.Font = (Font)style.getFontInputField();

                if (tags.size() == 0 && !ultraDateTime.ReadOnly)
                {
                    ultraDateTime.BackColor = (Color)style.getBackColorInputField();
                    ultraDateTime.ForeColor = (Color)style.getFontColorInputField();
                }

                if (tags.contains(INPUT_MANDATORY) && !ultraDateTime.ReadOnly)
                {
                    ultraDateTime.BackColor = (Color)style.getBackColorInputFieldMandatory();
                    ultraDateTime.ForeColor = (Color)style.getFontColorInputField();
                }

                ultraDateTime.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            // Only marked as styled when tagged dekoPanel3; otherwise a split container or panel
            // falls through to the generic back color further down.
            if (c is SplitContainer || c is SplitterPanel)
            {
                if (tags.contains(DEKO_PANEL3))
                {
                    c.BackColor = (Color)style.getBackColorPanel3();
                    c.ForeColor = (Color)style.getFontColorPanel3();
                    controlWasAlreadyDesigned = true;
                }

            }



            // The panel always gets the default font; colors depend on tags, with later checks
            // overwriting earlier ones.
            if (c is UltraPanel)
            {
                UltraPanel panel = (UltraPanel)c;
                panel.Font = (Font)style.getFontDefault();


                if (tags.size() == 0)
                {
                    // Transparency may be rejected by the control, in which case the exception is
                    // swallowed and the earlier back color stays.
                    try { panel.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    panel.ForeColor = (Color)style.getFontColorLabel();
                }

                // Unlike the other deko tags, dekoPanel1 sets the Appearance colors instead of the
                // control's own colors.
                if (tags.contains(DEKO_PANEL1))
                {
                    panel.Appearance.BackColor = (Color)style.getBackColorPanel1();
                    panel.Appearance.ForeColor = (Color)style.getFontColorPanel1();
                   
                }

                if (tags.contains(DEKO_PANEL2))
                {
                    panel.BackColor = (Color)style.getBackColorPanel2();
                    panel.ForeColor = (Color)style.getFontColorPanel2();
                }

                if (tags.contains(DEKO_PANEL3))
                {
                    panel.BackColor = (Color)style.getBackColorPanel3();
                    panel.ForeColor = (Color)style.getFontColorPanel3();
                }

                // Uses the panel 7 back color but the panel 1 font color.
                if (tags.contains(DEKO_PANEL7))
                {
                    panel.BackColor = (Color)style.getBackColorPanel7();
                    panel.ForeColor = (Color)style.getFontColorPanel1();
                }

                // Start-page header tags change only the back color and leave the fore color as
                // set above.
                if (tags.contains(STARTSEITEPANELHEADER1))
                {
                    panel.BackColor = (Color)style.getBackColorStartseitePanelHeader1();

                }

                if (tags.contains(STARTSEITEPANELHEADER2))
                {
                    panel.BackColor = (Color)style.getBackColorStartseitePanelHeader2();
                }

                panel.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            // Every label starts from left/middle alignment and the default font; the tag checks
            // below then change it step by step, and a later check wins on any property it sets.
            if (c is UltraLabel)
            {
                UltraLabel label = (UltraLabel)c;

                label.TextRenderingMode = TextRenderingMode.GDIPlus;
                label.Font = (Font)style.getFontDefault();
                label.Appearance.TextHAlign = HAlign.Left;
                label.Appearance.TextVAlign = VAlign.Middle;

                // Untagged labels become transparent with the label color; a tagged label keeps
                // its colors unless one of the tags sets them.
                if (tags.size() == 0)
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.ForeColor = (Color)style.getFontColorLabel();
                }

                if (tags.contains(HEADER_TEXT1))
                {
                    label.Font = (Font)style.getFontHeader1();
                    label.ForeColor = (Color)style.getFontColorHeader1();
                }

                // Example of ordering: a label tagged labelBold;small first gets the bold font
                // here, then the small font and top alignment from the small check further down.
                if (tags.contains(LABEL_BOLD))
                {
                    label.BackColor = System.Drawing.Color.Transparent;
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Font = style.getFontDefaultBold();
                }

                if (tags.contains(LABEL_BOLD_BIG))
                {
                    label.BackColor = System.Drawing.Color.Transparent;
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Font = (Font)style.getFontLabelBoldBig();
                }

                // Changes only the font; colors stay as set by other tags or as before.
                if (tags.contains(LABEL_BOLD2))
                {
                    label.Font = (Font)style.getFontLabelBoldBig();
                }

                if (tags.contains(LABEL_WARNING))
                {

                    label.ForeColor = (Color)style.getFontColorLabelWarning();
                }

                if (tags.contains(LABEL_WARNING_TOP))
                {
                    label.ForeColor = (Color)style.getFontColorLabelWarning();
                    label.Appearance.TextHAlign = HAlign.Left;
                    label.Appearance.TextVAlign = VAlign.Top;
                }

                if (tags.contains(LABEL_WARNING_BOLD))
                {
                    label.BackColor = System.Drawing.Color.Transparent;
                    label.ForeColor = (Color)style.getFontColorLabelWarning();
                    label.Font = style.getFontDefaultBold();
                }

                if (tags.contains(LABEL_UNDERLINE))
                {
                    label.BackColor = System.Drawing.Color.Transparent;
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Font = style.getFontDefaultUnderline();
                }

                // Um kleinere Version ohne Rahmen zu simulieren
                if (tags.contains(SMALL))
                {
                    label.Font = (Font)style.getFontSmall();
                    label.Appearance.TextHAlign = HAlign.Left;
                    label.Appearance.TextVAlign = VAlign.Top;
                }

                // Checked after small, so a label tagged small;big gets the big font while keeping
                // the top alignment set by small.
                if (tags.contains(BIG))
                {
                    label.Font = (Font)style.getFontBig();
                }

                if (tags.contains(LABEL_STARTSEITE))
                {
                    label.ForeColor = (Color)style.getForeColorStartseiteProductLabelsDefault();
                    label.Font = (Font)style.getFontStartseiteProductLabels();
                }


                if (tags.contains(STARTSEITEPRODUKTGRUPPEHEADER))
                {                   
                    label.ForeColor = (Color)style.getForeColorStartseiteProductHeader();
                    label.Font = (Font)style.getFontStartseiteProductHeader();
                }

                if (tags.contains(STARTSEITEPRODUKTGRUPPESUBHEADER))
                {

                    label.ForeColor = (Color)style.getForeColorStartseiteProductSubHeader();
                    label.Font = (Font)style.getFontStartseiteProductSubHeader();
                }

                // Centers the text and uses the input back color, overriding alignment and colors
                // from earlier checks.
                if (tags.contains(TEXTMAINFRAME))
                {
                    label.BackColor = (Color)style.getBackColorInputField();
                    label.ForeColor = (Color)style.getFontColorTextMainframe();
                    label.Font = (Font)style.getFontInputBold();
                    label.Appearance.TextHAlign = HAlign.Center;
                    label.Appearance.TextVAlign = VAlign.Middle;
                }

                // These alignment tags also reset the label to transparent and the label color,
                // undoing earlier color choices such as a warning color.
                if (tags.contains(LABEL_TOP))
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Appearance.TextHAlign = HAlign.Left;
                    label.Appearance.TextVAlign = VAlign.Top;
                }

                if (tags.contains(LABEL_MIDDLE))
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Appearance.TextHAlign = HAlign.Center;
                    label.Appearance.TextVAlign = VAlign.Middle;
                }

                if (tags.contains(LABEL_MIDDLERIGHT))
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Appearance.TextHAlign = HAlign.Right;
                    label.Appearance.TextVAlign = VAlign.Middle;
                }

                // Bold centered variants; labelBoldTopCenter is checked after it and wins on
                // vertical alignment when both are set.
                if (tags.contains(LABEL_BOLD_CENTER))
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.Font = style.getFontDefaultBold();
                    label.ForeColor = (Color)style.getFontColorLabel();                   
                    label.Appearance.TextHAlign = HAlign.Center;
                    label.Appearance.TextVAlign = VAlign.Middle;
                }

                if (tags.contains(LABEL_BOLD_TOPCENTER))
                {
                    try { label.BackColor = System.Drawing.Color.Transparent; }
                    catch { }
                    label.Font = style.getFontDefaultBold();
                    label.ForeColor = (Color)style.getFontColorLabel();
                    label.Appearance.TextHAlign = HAlign.Center;
                    label.Appearance.TextVAlign = VAlign.Top;
                }


                label.UseOsThemes = DefaultableBoolean.False;
                controlWasAlreadyDesigned = true;
            }

            // Buttons are styled in three steps: navigation defaults when untagged, then hot
            // tracking off, then each tag block in turn.
            if (c is UltraButton)
            {
               
                UltraButton button = (UltraButton)c;
                button.UseOsThemes = DefaultableBoolean.False; // sonst Probleme in Windows-Xp
                // Untagged buttons get the navigation look on both the control and its Appearance,
                // plus the border color for the hot-track state.
                if (tags.size() == 0)
                {
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Font = (Font)style.getFontButtonNavigation();
                    button.BackColor = (Color)style.getBackColorButtonNavigation();
                    button.ForeColor = (Color)style.getFontColorButtonNavigation();
                    button.Appearance.BackColor = (Color)style.getBackColorButtonNavigation();
                    button.Appearance.ForeColor = (Color)style.getFontColorButtonNavigation();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButtonNavigation();
                    button.HotTrackAppearance.BorderColor = (Color)style.getBorderColorButtonNavigation();

                }

                // Hot tracking is turned off for every button, tagged or not.
                button.UseHotTracking = DefaultableBoolean.False;
               
                // Standard text button look with no outline or focus rectangle; its height is then
                // scaled to the new font.
                if (tags.contains(BUTTON_DEFAULT))
                {
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Font = (Font)style.getFontButton();
                    button.BackColor = (Color)style.getBackColorButton();
                    button.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.ShowOutline = false;
                    button.ShowFocusRect = false;
                    button.UseHotTracking = DefaultableBoolean.False;
                    // Must follow the font assignment, because resizeButton scales by the font
                    // currently set on the button.
                    resizeButton(button);

                }


                // The back color is not touched here, so whatever color the button already had is
                // kept.
                if (tags.contains(BUTTON_DEFAULT_WITHCOLOR))
                {
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Font = (Font)style.getFontButton();                
                    button.ForeColor = (Color)style.getFontColorButton();                  
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    resizeButton(button);
                }


                // Icon buttons hide text by making the fore color transparent and center the image
                // in a fixed 22 by 22 square; tab stop is off so keyboard focus skips them.
                if (tags.contains(CALC_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("Calculator.png");                    
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;                    
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    // The fixed size replaces any size from the designer and is not scaled by
                    // resizeButton.
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                    
                }

                if (tags.contains(INFO_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("Info.png");
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;                    
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                }

                if (tags.contains(DETAIL_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("DetailView.png");
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;                    
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                }

                if (tags.contains(PRINT_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("Drucken.png");
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;                   
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                }

                if (tags.contains(TARIFFINDER_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("Tariffinder.png");
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;                    
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                }

                if (tags.contains(DETAILINFO_BUTTON))
                {
                    button.Appearance.BackColor = System.Drawing.Color.Transparent;
                    button.Appearance.ForeColor = System.Drawing.Color.Transparent;
                    button.Appearance.ImageHAlign = HAlign.Center;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.Image = ResourceHelper.getResourceImage("DetailInfo.png");
                    button.ButtonStyle = UIElementButtonStyle.FlatBorderless;
                    
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Size = new System.Drawing.Size(22, 22);
                    button.TabStop = false;
                    
                    // Visibility follows the application setting read from the configuration
                    // manager singleton each time the button is styled.
                    if (ConfigManager.getInstance().getApplicationSettings().isHatDetailInfoButtons())
                    {
                        button.Visible = true;
                    }
                    else
                    {
                        button.Visible = false;
                    }
                }

                // Big variants keep the button's text visible beside a left-aligned image and use
                // a bordered flat style instead of the borderless one.
                if (tags.contains(CALC_BUTTON_BIG))
                {
                    button.Font = (Font)style.getFontButton();
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("Calculator.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    // Each big tag calls resizeButton, so a button carrying several of these tags
                    // has its height scaled once per tag.
                    resizeButton(button);
                }

                if (tags.contains(DETAIL_BUTTON_BIG))
                {
                    button.Font = (Font)style.getFontButton();
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("DetailView.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    resizeButton(button);
                }

                if (tags.contains(PRINT_BUTTON_BIG))
                {
                    button.Font = (Font)style.getFontButton();
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("Drucken.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    resizeButton(button);
                }
                if (tags.contains(INFO_BUTTON_BIG))
                {
                    button.Font = (Font)style.getFontButton();
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("Info.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    resizeButton(button);
                }
                if (tags.contains(TARIFFINDER_BUTTON_BIG))
                {
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Font = (Font)style.getFontButton();
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("Tariffinder.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    resizeButton(button);
                }
                if (tags.contains(DETAILINFO_BUTTON_BIG))
                {
                    button.Padding = new System.Drawing.Size(5, 0);
                    button.Font = (Font)style.getFontButton();
                    button.Appearance.BackColor = (Color)style.getBackColorButton();
                    button.Appearance.ForeColor = (Color)style.getFontColorButton();
                    button.Appearance.BorderColor = (Color)style.getBorderColorButton();
                    button.Appearance.Image = ResourceHelper.getResourceImage("DetailInfo.png");
                    button.ButtonStyle = UIElementButtonStyle.Flat;
                    button.UseFlatMode = DefaultableBoolean.False;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.TabStop = false;
                    resizeButton(button);
                    // Same visibility rule as the small detail-info button, driven by the
                    // application setting.
                    if (ConfigManager.getInstance().getApplicationSettings().isHatDetailInfoButtons())
                    {
                        button.Visible = true;
                    }
                    else
                    {
                        button.Visible = false;
                    }
                }


              
                // Mainframe buttons left-align both image and text; their colors other than the
                // fore color come from earlier steps.
                if (tags.contains(BUTTONMAINFRAME))
                {
                    button.Padding = new System.Drawing.Size(5, 0);                    
                    button.ForeColor = (Color)style.getFontColorButtonMainframe();
                    button.Font = (Font)style.getFontButtonMainframe();
                    button.UseFlatMode = DefaultableBoolean.True;
                    button.UseHotTracking = DefaultableBoolean.False;
                    button.ShowFocusRect = false;
                    button.ShowOutline = false;
                    button.Appearance.ImageHAlign = HAlign.Left;
                    button.Appearance.ImageVAlign = VAlign.Middle;
                    button.Appearance.TextHAlign = HAlign.Left;
                    button.Appearance.TextVAlign = VAlign.Middle;
                }


             

                // Every button counts as styled, so the generic back color never applies to
                // buttons.
                controlWasAlreadyDesigned = true;
            }
          
         


            // These two tags act on any control type and run after the type branches, so they
            // overwrite back and fore colors set there.
            if (tags.contains(DEKO_PANEL2))
            {
                c.BackColor = (Color)style.getBackColorPanel2();
                c.ForeColor = (Color)style.getFontColorPanel2();
                controlWasAlreadyDesigned = true;
            }

            if (tags.contains(DEKO_PANEL4))
            {
                c.BackColor = (Color)style.getBackColorPanel4();
                c.ForeColor = (Color)style.getFontColorPanel4();
                controlWasAlreadyDesigned = true;

            }

            // Falls kein Tag zum Ändern des Backcolors gesetzt ist
            if (!controlWasAlreadyDesigned)
            {
                // Panel client areas are excluded, so they keep the back color they already had.
                if (!(c is UltraPanelClientArea))
                {
                    c.BackColor = (Color)style.getBackColorControl();
                }
            }


            // Darüber hinaus stets durchsetzen werden soll BackColor = transparent
            if (tags.contains(TRANSPARENT))
            {
                // Applied even to controls that the type branches colored, since it runs after all
                // of them.
                c.BackColor = System.Drawing.Color.Transparent;
            }



            // The control must have a parent here; the parent is styled earlier in the walk, so
            // its final color is copied.
            if (tags.contains(USE_PARENT_BACKCOLOR))
            {
                c.BackColor = c.Parent.BackColor;
            }

        }

        #endregion

        #region Hilfsmethoden

        /// <summary>
        /// Returns the Tag's text split on semicolons, or an empty list when Tag is null; any
        /// non-null Tag object is turned into text with ToString.
        /// </summary>
        private static IListJN<string> getTags(Control c)
        {

            string tagAsString;
            IListJN<string> returnList = new ListJN<string>();
            if (c.Tag != null)
            {
                tagAsString = c.Tag.ToString();
                // Split does not trim, so spaces around the semicolons stay part of the tag text.
                string[] tagList = tagAsString.Split(";".ToCharArray());

                returnList = new ListJN<string>(tagList);
            }
            return returnList;
        }

        /// <summary>
        /// Damit passt sich der Inhalt des Buttons (Bild) automatisch an die Fontgröße an.       
        /// </summary>
        /// <param name="c"></param>
        private static void resizeButton(Control c)
        {
            int cWidth;
            int cHeight;
            int cWidthNew;
            int cHeightNew;

            // Only the height is scaled; the width is kept as it is.
            cWidth  = c.Size.Width;
            cHeight = c.Size.Height;
   
            cWidthNew  = cWidth;
            cHeightNew = cHeight;

            // The scaling factor assumes sizes in points; fonts in other units are rejected with
            // an exception rather than scaled wrongly.
            if (c.Font.Unit != System.Drawing.GraphicsUnit.Point)
            {
                throw new Common_Base_Calc.Exceptions.InvalidInputException("LaufzeitDesign.resizeButton: Font.Units sind nicht Points!");
            }

            // Fonts at or below 8.75 points keep the height. Example: height 23 with a 10.5 pt
            // font gives 23 * 10.5 / 8.75 = 27.6, truncated to 27.
            if (c.Font.Size > 8.75f)
            {
                cHeightNew = (int)(cHeight * (float)c.Font.Size / 8.75f);
            }

            // The new size is based on the current size, so styling the same button again scales
            // an already scaled height.
            c.Size = new System.Drawing.Size(cWidthNew, cHeightNew);

        }

        #endregion
    }
}
