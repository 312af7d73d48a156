/*
 * Holds the application's visual theme: a fixed set of fonts, colours and one border width, each
 * kept in its own field. Construction first settles a base font by trying several candidates in
 * turn. initUIStyle then builds every other font from that font's family, each at its own size and
 * style, and assigns fixed colour values. loadUIStyle builds these defaults and, when a
 * UIStyle.xml file sits in the configured application folder, returns the object deserialized from
 * that file instead. After construction each setting is a plain field with no validation or change
 * notification, so a reader sees a new value only the next time it reads the field.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Application;
using EvraRia;
using EvraRia.IO;
using EvraRia.Drawing;

namespace Common_Base.VisualStyle
{
	/// <summary>
	/// Central theme object. Every font and colour has a get/set method pair and a property over
	/// the same field, so either path changes the same value. The class is marked serializable so a
	/// saved theme can be written and read back.
	/// </summary>
	[Serializable]
	public class UIStyle : IUIStyle
	{
		// DEFAULTS:
		
		private FontJN fontDefault; 
		
		/// <summary>
		/// Starts as a clone of fontDefault. initUIStyle then replaces it with the base family at
		/// 9.25 pt regular, so with Arial loaded it ends up as Arial 9.25.
		/// </summary>
		private FontJN fontInputField; 
		/// <summary>
		/// Defaults to the base family at 8.75 pt regular, the same size as the first base font
		/// candidate. The matching text colour is fontColorGroupBoxTitle.
		/// </summary>
		private FontJN fontGroupBoxTitle; 
		/// <summary>
		/// Defaults to the base family at 8.75 pt regular. It is drawn by default in black on the
		/// white backColorButton.
		/// </summary>
		private FontJN fontButton; 
		/// <summary>
		/// Defaults to 8.75 pt regular, the same size and style as fontButtonNavigation_Selected.
		/// The two are separate fields, so each keeps its own value.
		/// </summary>
		private FontJN fontButtonNavigation; 
		/// <summary>
		/// Defaults to the base family at 11 pt bold, with white (255,255,255) text from
		/// fontColorHeader1.
		/// </summary>
		private FontJN fontHeader1; 
		
		/// <summary>
		/// Defaults to the base family at 8 pt regular, the smallest size initUIStyle assigns.
		/// </summary>
		private FontJN fontSmall;
		/// <summary>
		/// Defaults to the base family at 11.25 pt bold.
		/// </summary>
		private FontJN fontBig;
		/// <summary>
		/// Defaults to the base family at 10 pt regular.
		/// </summary>
		private FontJN fontTextControl;
		
		/// <summary>
		/// Starts as SystemColors.ControlText, so its default comes from the Windows colour scheme
		/// at construction time, not from a fixed RGB value.
		/// </summary>
		private ColorJN fontColorDefault;
		
		
		// FARBEN:
		private ColorJN fontColorLabel;
		/// <summary>
		/// Defaults to SystemColors.WindowText. The label colour above uses ControlText instead, so
		/// the two can differ under some system colour schemes.
		/// </summary>
		private ColorJN fontColorInputField;
		/// <summary>
		/// Defaults to (65,70,214). No other slot starts with this blue.
		/// </summary>
		private ColorJN fontColorGroupBoxTitle;
		/// <summary>
		/// Defaults to black (0,0,0), shown over the white default of backColorButton.
		/// </summary>
		private ColorJN fontColorButton;
		/// <summary>
		/// Defaults to black text. Navigation buttons also default to a white fill and a black
		/// border one unit wide.
		/// </summary>
		private ColorJN fontColorButtonNavigation;
		/// <summary>
		/// Defaults to white (255,255,255), the same as the mainframe button text.
		/// </summary>
		private ColorJN fontColorHeader1;

		/// <summary>
		/// All four panel text colours default to SystemColors.ControlText. Panel 7 has a
		/// background field but no text colour field.
		/// </summary>
		private ColorJN fontColorPanel1;
		private ColorJN fontColorPanel2;
		private ColorJN fontColorPanel3;
		private ColorJN fontColorPanel4;
		
		/// <summary>
		/// Defaults to white (255,255,255).
		/// </summary>
		private ColorJN backColorControl;
		private ColorJN backColorPanel1;
		private ColorJN backColorPanel2;
		private ColorJN backColorPanel3;
		private ColorJN backColorPanel4;
		/// <summary>
		/// Defaults to white. Mandatory input fields take the light blue (177,204,248) from the
		/// next field instead.
		/// </summary>
		private ColorJN backColorInputField;
		private ColorJN backColorInputFieldMandatory;
		private ColorJN backColorButton;
		private ColorJN backColorButtonNavigation;
		
		/// <summary>
		/// Defaults to (127,157,185). Regular buttons have no width slot; only navigation buttons
		/// have one.
		/// </summary>
		private ColorJN borderColorButton;
		/// <summary>
		/// Defaults to black. Its width is kept separately in borderSizeButtonNavigation.
		/// </summary>
		private ColorJN borderColorButtonNavigation;
		
		/// <summary>
		/// This is the only numeric setting. Every other slot holds a FontJN or a ColorJN.
		/// </summary>
		private int borderSizeButtonNavigation;
		
		/// <summary>
		/// Each of the four button states (Selected, Deselected, Enabled, Disabled) has five slots:
		/// gradient, main gradient, fore, frame and frame shadow. That makes 20 fields in all.
		/// </summary>
		private ColorJN buttonSelectedBackGradientColor_Selected;
		private ColorJN buttonSelectedBackGradientMainColor_Selected;
		private ColorJN buttonForeColor_Selected;
		private ColorJN buttonFrameColor_Selected;
		private ColorJN buttonFrameShadowColor_Selected;

		/// <summary>
		/// Deselected defaults: fill (25,96,138) at both gradient ends, and white text, frame and
		/// shadow.
		/// </summary>
		private ColorJN buttonSelectedBackGradientColor_Deselected;
		private ColorJN buttonSelectedBackGradientMainColor_Deselected;
		private ColorJN buttonForeColor_Deselected;
		private ColorJN buttonFrameColor_Deselected;
		private ColorJN buttonFrameShadowColor_Deselected;
		
		
		private ColorJN buttonSelectedBackGradientColor_Enabled;
		private ColorJN buttonSelectedBackGradientMainColor_Enabled;
		private ColorJN buttonForeColor_Enabled;
		private ColorJN buttonFrameColor_Enabled;
		private ColorJN buttonFrameShadowColor_Enabled;
		
		
		private ColorJN buttonSelectedBackGradientColor_Disabled;
		private ColorJN buttonSelectedBackGradientMainColor_Disabled;
		private ColorJN buttonForeColor_Disabled;
		private ColorJN buttonFrameColor_Disabled;
		private ColorJN buttonFrameShadowColor_Disabled;
		
		/***********************
	     *   Chart Colors      * 
	     ***********************/
		private ColorJN chartColorBLAU;
		/// <summary>
		/// Defaults to (250,222,27), the same value chartColorWuZGELB starts with.
		/// </summary>
		private ColorJN chartColorGELB;
		/// <summary>
		/// Defaults to (191,0,0). chartColorWuZROT and chartColorSTEUERERSPARNIS start with the
		/// same value.
		/// </summary>
		private ColorJN chartColorWEINROT;
		/// <summary>
		/// Defaults to (54,162,9).
		/// </summary>
		private ColorJN chartColorGRUEN;
		
		private ColorJN chartColorWuZGRUEN;
		private ColorJN chartColorWuZGELB;
		private ColorJN chartColorWuZROT;
		/// <summary>
		/// Defaults to mid grey (128,128,128). It is the only WuZ colour without a matching plain
		/// chart colour.
		/// </summary>
		private ColorJN chartColorWuZGRAU;
		
		/// <summary>
		/// Defaults to (255,158,13).
		/// </summary>
		private ColorJN chartColorGELB_ORANGE;
		
		/// <summary>
		/// Six chart colours with independent defaults. They are blues (115,154,189),
		/// (115,154,189), (151,180,206) and (77,117,155), red (191,0,0) and orange (235,145,0), in
		/// field order.
		/// </summary>
		private ColorJN chartColorUMGESETZTE_RentenProdukte;
		private ColorJN chartColorBESTEHENDE_BU_VERSORGUNG;
		private ColorJN chartColorUMGESETZTE_KapitalProdukte;
		private ColorJN chartColorREALBEITRAG;
		private ColorJN chartColorSTEUERERSPARNIS;
		private ColorJN chartColorSchwereKrankheitenVorsorge;
		
		
		/// <summary>
		/// All three bold fonts take the base family: 9.75 pt here, then 10.25 pt and 9.25 pt for
		/// the next two.
		/// </summary>
		private FontJN fontLabelBoldBig;
		private FontJN fontInputBoldBig;
		private FontJN fontInputBold;

		/// <summary>
		/// Defaults to (106,157,184). It has getters and setters like the other panels, but no text
		/// colour slot.
		/// </summary>
		private ColorJN backColorPanel7;
		
		/// <summary>
		/// Defaults to the base family at 8.75 pt regular. A selected navigation button therefore
		/// uses the same font as an unselected one until either slot is changed.
		/// </summary>
		private FontJN fontButtonNavigation_Selected;
		
		// Info-Button Farben:
		private ColorJN infoButtonSelectedBackGradientColor;
		/// <summary>
		/// The info-button colours form a single set with no Selected or Deselected split. Gradient
		/// and main gradient default to (25,96,138), frame and shadow to grey (192,192,192), and
		/// there is no fore colour slot.
		/// </summary>
		private ColorJN infoButtonSelectedBackGradientMainColor;
		private ColorJN infoButtonFrameColor;
		private ColorJN infoButtonFrameShadowColor;
		
		
		// Startseite - ProducTexte:
		private ColorJN foreColorStartseiteProductLabelsOnMouseOver;
		/// <summary>
		/// Defaults to (51,102,153). The mouse-over colour above starts lighter, at (76,144,207).
		/// </summary>
		private ColorJN foreColorStartseiteProductLabelsDefault;
		/// <summary>
		/// Defaults to the base family at 11.25 pt regular.
		/// </summary>
		private FontJN fontStartseiteProductLabels;
		
		/// <summary>
		/// Header and subheader text both default to (25,96,138). Their fonts differ: the header is
		/// 11.5 pt bold and the subheader 11.25 pt regular.
		/// </summary>
		private ColorJN foreColorStartseiteProductHeader;
		private ColorJN foreColorStartseiteProductSubHeader;
		private FontJN fontStartseiteProductHeader;
		private FontJN fontStartseiteProductSubHeader;
		
		/// <summary>
		/// Defaults to (106,157,184). The second panel header defaults to light grey (206,206,206).
		/// </summary>
		private ColorJN backColorStartseitePanelHeader1;
		private ColorJN backColorStartseitePanelHeader2;
		
		// Schriftfarben für die Farbbuttons aufm Mainframe
		private ColorJN fontColorButtonMainframe;
		
		/// <summary>
		/// Defaults to white (255,255,255).
		/// </summary>
		private ColorJN backColorMenustrip;
		
		// Schriftart für die Farbbuttons aufm Mainframe
		private FontJN fontButtonMainframe;
		
		// Hintergrundfarbe des logos aufm mainframe
		private ColorJN backColorStartseiteLogo;

		/// <summary>
		/// Defaults to (25,96,138), the blue used for start page headers and deselected button
		/// fills.
		/// </summary>
		private ColorJN fontColorTextMainframe;

		/// <summary>
		/// Defaults to pure red (255,0,0).
		/// </summary>
		private ColorJN fontColorLabelWarning;

		/// <summary>
		/// Order matters: setDefaultFont must run before initUIStyle, because every derived font
		/// takes its family from fontDefault.
		/// </summary>
		public UIStyle()
		{
			// In this overload fontDefault starts as null. If every candidate font fails, it is
			// still null when initUIStyle dereferences it, so the constructor throws after the
			// error dialog has been closed.
			setDefaultFont();
			// initUIStyle assigns every font and colour slot except fontDefault. Once it returns,
			// every slot holds a value.
			initUIStyle();
		}
		
		/// <summary>
		/// setDefaultFont runs after the argument is stored. The argument is therefore kept only if
		/// all four fallback fonts fail to load. Otherwise it is replaced by the first font that
		/// loads.
		/// </summary>
		public UIStyle(FontJN fontDefault)
		{
			this.fontDefault = fontDefault;
			setDefaultFont();
			initUIStyle();
		}
		
		/// <summary>
		/// Tries four fonts in a fixed order: Arial 8.75, Arial 8, Microsoft Sans Serif 8.75,
		/// Microsoft Sans Serif 8. It stops at the first that constructs without throwing. Each
		/// failure is logged at debug level only. The user sees a message box only after all four
		/// have failed.
		/// </summary>
		private void setDefaultFont()
		{
			// Each try block holds one candidate, and its catch holds the next one. The nesting
			// depth therefore follows the fallback order.
			try
			{
				// Example: if Arial 8.75 builds, the remaining three candidates are never tried
				// and nothing is logged.
				fontDefault = this.getFont("Arial", 8.75f);
			}
			catch(Exception ex)
			{
				// Logging goes through AppContextProvider. Any candidate failure therefore needs
				// the application context to be available while the style is being built.
				AppContextProvider.getApplicationContext().getLogger().debug("SetDefaultFont -> Exception: ", ex);
			
				try
				{
					// Same family at the smaller 8 pt size. initUIStyle takes only the family from
					// fontDefault, so whether 8.75 or 8 wins changes fontDefault and its Bold and
					// Underline variants, not the sizes of the derived fonts.
					fontDefault = this.getFont("Arial", 8);
				}
				catch(Exception e)
				{
					// Every failure is logged with the same message text. Only the attached
					// exception tells the attempts apart.
					AppContextProvider.getApplicationContext().getLogger().debug("SetDefaultFont -> Exception: ", e);
						
					try
					{
						// First fallback family. Example: if both Arial sizes fail but this one
						// builds, every derived font becomes Microsoft Sans Serif at its own size,
						// such as 11 pt bold for Header1.
						fontDefault = this.getFont("Microsoft Sans Serif", 8.75f);
					}
					catch(Exception exce)
					{
						AppContextProvider.getApplicationContext().getLogger().debug("SetDefaultFont -> Exception: ", exce);
						
						try
						{
							// Last candidate. If it also throws, the catch below logs the error
							// and shows the dialog, and control returns to the constructor.
							fontDefault = this.getFont("Microsoft Sans Serif", 8);
						}
						catch(Exception exc)
						{
							AppContextProvider.getApplicationContext().getLogger().debug("SetDefaultFont -> Exception: ", exc);
							
							// Reached only when no candidate font could be built. fontDefault then
							// keeps whatever value it had before the call.
							this.showFontError();
						}
					}
				}
			}
		}
		
		/// <summary>
		/// Thin factory around the FontJN constructor. Any exception it throws goes straight back
		/// to setDefaultFont, which uses it as the signal to try the next candidate.
		/// </summary>
		private FontJN getFont(string fontFamilyName, float size)
		{
			return new FontJN(fontFamilyName, size);
		}
		
		/// <summary>
		/// Always builds a full default theme first. If the XML file exists, the deserialized
		/// object replaces that theme as a whole; nothing is merged. Any value the file does not
		/// set comes from however the deserializer constructs the object, not from this default
		/// instance. If the file is missing, the defaults are returned.
		/// </summary>
		public static UIStyle loadUIStyle()
		{
			// The defaults are built first, so the font fallback, its logging and the possible
			// error dialog all run even when a saved theme file then replaces this object.
			UIStyle uiStyle = new UIStyle();
			// Plain string concatenation, so the configured path must already end with a directory
			// separator. Otherwise the file name is glued onto the last folder name.
			string uiStyleFile = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + "UIStyle.xml";
			
			// If the file is absent, the default instance built above is returned as it is and
			// nothing is written to disk.
			if(FileUtilJN.existsFile(uiStyleFile))
			{
				// Exceptions from reading or parsing are not caught here, so a damaged file
				// surfaces to the caller instead of falling back to the defaults.
				uiStyle = (UIStyle)XMLSerializerJN.deserialize(typeof(UIStyle), uiStyleFile);
			}
			
			// Each call builds a new object and nothing is cached. Two calls return two
			// independent themes, and changes made to one do not appear in the other.
			return uiStyle;
		}
		
		/// <summary>
		/// Fills every theme slot with its default. All sizes are in points with the default
		/// character set (0). Each derived font takes only the family of fontDefault and sets its
		/// own size and style. Example: with Arial loaded, the header font becomes Arial 11 bold.
		/// </summary>
		private void initUIStyle()
		{
			/**
			 * FONTS:
			 */
			// Inputfield:
			this.fontInputField = new FontJN();
			// Each of these four fonts gets its own clone of the default font, so later changes to
			// one font object do not leak into the others or into fontDefault.
			this.fontInputField.setFontValue((Font)this.fontDefault.getFontValue().Clone());
			
			// GroupBoxTitle:
			this.fontGroupBoxTitle = new FontJN();
			this.fontGroupBoxTitle.setFontValue((Font)this.fontDefault.getFontValue().Clone());
			
			// Button:
			this.fontButton = new FontJN();
			this.fontButton.setFontValue((Font)this.fontDefault.getFontValue().Clone());
			
			// ButtonNavigation:
			this.fontButtonNavigation = new FontJN();
			this.fontButtonNavigation.setFontValue((Font)this.fontDefault.getFontValue().Clone());
			
			
			// Uses the family of fontDefault as it is at this point. Changing FontDefault after
			// construction does not update any of these fonts.
			this.setFontHeader1(new Font(this.getFontDefaultFamily(), 11f, FontStyle.Bold, GraphicsUnit.Point, 0));
			// The setters take FontJN, so each System.Drawing.Font built here goes through an
			// implicit conversion to FontJN. Example: an Arial base gives Arial 9.25 regular for
			// input fields.
			this.setFontInputField(new Font(this.getFontDefaultFamily(), 9.25f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// 8.75 pt is the size of the first base candidate. With Arial 8.75 loaded, this font
			// matches the base font in family, size and style.
			this.setFontGroupBoxTitle(new Font(this.getFontDefaultFamily(), 8.75f, FontStyle.Regular, GraphicsUnit.Point, 0));
			this.setFontButton(new Font(this.getFontDefaultFamily(), 8.75f, FontStyle.Regular, GraphicsUnit.Point, 0));
			this.setFontButtonNavigation(new Font(this.getFontDefaultFamily(), 8.75f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// Same arguments as the line above, but a separate Font object and a separate field.
			this.setFontButtonNavigation_Selected(new Font(this.getFontDefaultFamily(), 8.75f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// 8 pt regular, the smallest size in the theme. It equals the second base candidate's
			// size.
			this.setFontSmall(new Font(this.getFontDefaultFamily(), 8f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// Example: with Microsoft Sans Serif as the base, this becomes Microsoft Sans Serif
			// 11.25 bold.
			this.setFontBig(new Font(this.getFontDefaultFamily(), 11.25f, FontStyle.Bold, GraphicsUnit.Point, 0));
			this.setFontTextControl(new Font(this.getFontDefaultFamily(), 10f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// A bold input font pair: 10.25 pt here and 9.25 pt on the next line. The 9.25 pt size
			// matches the regular input field font.
			this.setFontInputBoldBig(new Font(this.getFontDefaultFamily(), 10.25f, FontStyle.Bold, GraphicsUnit.Point, 0));
			this.setFontInputBold(new Font(this.getFontDefaultFamily(), 9.25f, FontStyle.Bold, GraphicsUnit.Point, 0));
			// 9.75 pt bold, the same size and style as the mainframe button font set at the end of
			// this block.
			this.setFontLabelBoldBig(new Font(this.getFontDefaultFamily(), 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0));
			// Start page fonts: labels and subheaders at 11.25 pt regular, headers at 11.5 pt
			// bold.
			this.setFontStartseiteProductLabels(new Font(this.getFontDefaultFamily(), 11.25f, FontStyle.Regular, GraphicsUnit.Point, 0));
			this.setFontStartseiteProductHeader(new Font(this.getFontDefaultFamily(), 11.5f, FontStyle.Bold, GraphicsUnit.Point, 0));
			this.setFontStartseiteProductSubHeader(new Font(this.getFontDefaultFamily(), 11.25f, FontStyle.Regular, GraphicsUnit.Point, 0));
			// Last font assignment. From here on, every font slot except fontDefault holds a value
			// built from the base family.
			this.setFontButtonMainframe(new Font(this.getFontDefaultFamily(), 9.75f, FontStyle.Bold, GraphicsUnit.Point, 0));
			
			/**
			 * Standard-Farben:
			 */
			this.fontColorDefault = SystemColors.ControlText;
			
			// SystemColors values go through an implicit conversion to ColorJN here, as do
			// fontColorDefault above and the panel text colours below.
			this.fontColorLabel = SystemColors.ControlText;
			this.fontColorInputField = SystemColors.WindowText;
			// A fixed blue (65,70,214), unlike the system-derived label and input text colours
			// around it.
			this.fontColorGroupBoxTitle = new ColorJN(65, 70, 214);
			this.fontColorButton = new ColorJN(0, 0, 0);
			this.fontColorButtonNavigation = new ColorJN(0, 0, 0);
			// White mainframe button text. Its font, fontButtonMainframe, defaults to 9.75 pt
			// bold.
			this.fontColorButtonMainframe = new ColorJN(255, 255, 255);
			
			this.fontColorHeader1 = new ColorJN(255, 255, 255);
			this.fontColorPanel1 = SystemColors.ControlText;
			this.fontColorPanel2 = SystemColors.ControlText;
			this.fontColorPanel3 = SystemColors.ControlText;
			this.fontColorPanel4 = SystemColors.ControlText;
			
			// Panels 1, 3 and 7 share one blue and panels 2 and 4 share a darker blue. Each is a
			// separate field, so changing one panel colour leaves the others as they are.
			this.backColorControl = new ColorJN(255, 255, 255);
			this.backColorPanel1 = new ColorJN(106, 157, 184);
			this.backColorPanel2 = new ColorJN(25, 96, 138);
			this.backColorPanel3 = new ColorJN(106, 157, 184);
			this.backColorPanel4 = new ColorJN(25, 96, 138);
			this.backColorPanel7 = new ColorJN(106, 157, 184);
			
			// The menu strip, input field, button and navigation button backgrounds all start
			// white, like backColorControl.
			this.backColorMenustrip = new ColorJN(255, 255, 255);
			this.backColorInputField = new ColorJN(255, 255, 255);
			// Mandatory input fields share the normal input font and text colour. Only this light
			// blue background (177,204,248) sets them apart.
			this.backColorInputFieldMandatory = new ColorJN(177, 204, 248);
			this.backColorButton = new ColorJN(255, 255, 255);
			this.backColorButtonNavigation = new ColorJN(255, 255, 255);
			
			// Regular buttons have a border colour but no width slot. Only navigation buttons have
			// borderSizeButtonNavigation.
			this.borderColorButton = new ColorJN(127, 157, 185);

			// A selected button inverts the deselected scheme: white fill with blue (25,96,138)
			// text, against a blue fill with white text and frame.
			this.buttonSelectedBackGradientColor_Selected = new ColorJN(255, 255, 255);
			// Both gradient ends start white, so the selected gradient is uniform until one end is
			// changed.
			this.buttonSelectedBackGradientMainColor_Selected = new ColorJN(255, 255, 255);
			this.buttonForeColor_Selected = new ColorJN(25, 96, 138);
			// Selected frame and shadow default to (74,117,156), a blue between the white of the
			// deselected frame and the fill blue (25,96,138).
			this.buttonFrameColor_Selected = new ColorJN(74, 117, 156);
			this.buttonFrameShadowColor_Selected = new ColorJN(74, 117, 156);
			
			// Deselected fill uses (25,96,138) at both gradient ends, the same blue as
			// backColorPanel2 and backColorPanel4.
			this.buttonSelectedBackGradientColor_Deselected = new ColorJN(25, 96, 138);
			this.buttonSelectedBackGradientMainColor_Deselected = new ColorJN(25, 96, 138);
			// White text, frame and shadow on the blue fill.
			this.buttonForeColor_Deselected = new ColorJN(255, 255, 255);
			this.buttonFrameColor_Deselected = new ColorJN(255, 255, 255);
			this.buttonFrameShadowColor_Deselected = new ColorJN(255, 255, 255);
			
			// The enabled state currently uses the same values as the deselected state. They are
			// separate fields, so they can diverge.
			this.buttonSelectedBackGradientColor_Enabled = new ColorJN(25, 96, 138);
			this.buttonSelectedBackGradientMainColor_Enabled = new ColorJN(25, 96, 138);
			this.buttonForeColor_Enabled = new ColorJN(255, 255, 255);
			this.buttonFrameColor_Enabled = new ColorJN(255, 255, 255);
			this.buttonFrameShadowColor_Enabled = new ColorJN(255, 255, 255);
			
			// The disabled state keeps the enabled fill but greys out the text, frame and shadow
			// (192,192,192).
			this.buttonSelectedBackGradientColor_Disabled = new ColorJN(25, 96, 138);
			this.buttonSelectedBackGradientMainColor_Disabled = new ColorJN(25, 96, 138);
			this.buttonForeColor_Disabled = new ColorJN(192, 192, 192);
			this.buttonFrameColor_Disabled = new ColorJN(192, 192, 192);
			this.buttonFrameShadowColor_Disabled = new ColorJN(192, 192, 192);
			
			// The info-button fill matches the deselected button fill: (25,96,138) at both ends.
			this.infoButtonSelectedBackGradientColor = new ColorJN(25, 96, 138);
			this.infoButtonSelectedBackGradientMainColor = new ColorJN(25, 96, 138);
			// Info-button frame and shadow use the disabled-state grey (192,192,192).
			this.infoButtonFrameColor = new ColorJN(192, 192, 192);
			this.infoButtonFrameShadowColor = new ColorJN(192, 192, 192);
			
			// Black navigation border. It pairs with a width of 1 set below.
			this.borderColorButtonNavigation = new ColorJN(0, 0, 0);
			// Frame width of navigation buttons. Any int is accepted; there is no range check.
			this.borderSizeButtonNavigation = 1;
			
			// Plain chart palette: blue (36,137,198), yellow (250,222,27), dark red (191,0,0) and
			// green (54,162,9).
			this.chartColorBLAU = new ColorJN(36, 137, 198);
			this.chartColorGELB = new ColorJN(250, 222, 27);
			this.chartColorWEINROT = new ColorJN(191, 0, 0);
			this.chartColorGRUEN = new ColorJN(54, 162, 9);
			
			// The WuZ colours start as copies of the plain chart green, yellow and red (grey is
			// extra). They are independent fields, so editing ChartColorGRUEN does not change
			// ChartColorWuZGRUEN.
			this.chartColorWuZGRUEN = new ColorJN(54, 162, 9);
			this.chartColorWuZGELB = new ColorJN(250, 222, 27);
			this.chartColorWuZROT = new ColorJN(191, 0, 0);
			this.chartColorWuZGRAU = new ColorJN(128, 128, 128);
			
			// Defaults to (255,158,13).
			this.chartColorGELB_ORANGE =new ColorJN(255, 158, 13);
			
			// The pension-product and existing-BU colours share one default value.
			// ChartColorSTEUERERSPARNIS repeats the WEINROT red.
			this.chartColorUMGESETZTE_RentenProdukte = new ColorJN(115, 154, 189);
			this.chartColorBESTEHENDE_BU_VERSORGUNG = new ColorJN(115, 154, 189);
			// (151,180,206) is lighter than the pension-product blue (115,154,189). REALBEITRAG on
			// the next line is darker, at (77,117,155).
			this.chartColorUMGESETZTE_KapitalProdukte = new ColorJN(151, 180, 206);
			this.chartColorREALBEITRAG = new ColorJN(77, 117, 155);
			this.chartColorSTEUERERSPARNIS = new ColorJN(191, 0, 0);
			// (235,145,0), an orange close to ChartColorGELB_ORANGE (255,158,13) but held in its
			// own field.
			this.chartColorSchwereKrankheitenVorsorge =new ColorJN(235, 145, 0);
			
			// Two product label colours: a default of (51,102,153) and a lighter mouse-over colour
			// of (76,144,207).
			this.foreColorStartseiteProductLabelsDefault = new ColorJN(51, 102, 153);
			this.foreColorStartseiteProductLabelsOnMouseOver = new ColorJN(76, 144, 207);
			
			// Header and subheader both start at (25,96,138), the deselected button blue.
			this.foreColorStartseiteProductHeader = new ColorJN(25, 96, 138);
			this.foreColorStartseiteProductSubHeader = new ColorJN(25, 96, 138);
			
			// Header 1 matches panels 1, 3 and 7 at (106,157,184). Header 2 is light grey
			// (206,206,206).
			this.backColorStartseitePanelHeader1 = new ColorJN(106, 157, 184);
			this.backColorStartseitePanelHeader2 = new ColorJN(206, 206, 206);
			
			// Uses the four-value constructor, unlike every other colour here.
			this.backColorStartseiteLogo = new ColorJN(0, 0, 0, 0);
			
			// Same blue (25,96,138) as the start page headers.
			this.fontColorTextMainframe = new ColorJN(25, 96, 138);
			// Pure red (255,0,0). No other slot starts with this value.
			this.fontColorLabelWarning = new ColorJN(255, 0, 0);
		}

		/// <summary>
		/// Replaces only the base font. getFontDefaultBold, getFontDefaultUnderline and
		/// getFontDefaultFamily read this field on every call, so they follow the new value at
		/// once.
		/// </summary>
		public void setFontDefault(FontJN value)
		{
			this.fontDefault = value;
		}

		/// <summary>
		/// Returns the stored base font. The Bold and Underline helpers build their fonts from this
		/// return value.
		/// </summary>
		public FontJN getFontDefault()
		{
			return this.fontDefault;
		}

		/// <summary>
		/// Stores the value as given, with no null check. The FontInputField property writes the
		/// same field, so the last write from either path wins.
		/// </summary>
		public void setFontInputField(FontJN value)
		{
			this.fontInputField = value;
		}

		/// <summary>
		/// Returns whatever was last stored through this setter or the FontInputField property.
		/// </summary>
		public FontJN getFontInputField()
		{
			return this.fontInputField;
		}

		/// <summary>
		/// Replaces the group box title font. Its default is 8.75 pt regular in the base family.
		/// </summary>
		public void setFontGroupBoxTitle(FontJN value)
		{
			this.fontGroupBoxTitle = value;
		}
		
		public FontJN getFontGroupBoxTitle()
		{
			return this.fontGroupBoxTitle;
		}

		/// <summary>
		/// Replaces the regular button font. Its default is 8.75 pt regular.
		/// </summary>
		public void setFontButton(FontJN value)
		{
			this.fontButton = value;
		}

		public FontJN getFontButton()
		{
			return this.fontButton;
		}

		/// <summary>
		/// Replaces only the unselected navigation font. fontButtonNavigation_Selected keeps its
		/// own value.
		/// </summary>
		public void setFontButtonNavigation(FontJN value)
		{
			this.fontButtonNavigation = value;
		}

		public FontJN getFontButtonNavigation()
		{
			return this.fontButtonNavigation;
		}

		/// <summary>
		/// Also called by initUIStyle, which passes a System.Drawing.Font that is converted
		/// implicitly to FontJN.
		/// </summary>
		public void setFontHeader1(FontJN value)
		{
			this.fontHeader1 = value;
		}

		public FontJN getFontHeader1()
		{
			return this.fontHeader1;
		}

		/// <summary>
		/// Replaces the 8 pt default in the base family.
		/// </summary>
		public void setFontSmall(FontJN value)
		{
			this.fontSmall = value;
		}
		
		public FontJN getFontSmall()
		{
			return this.fontSmall;
		}
		
		/// <summary>
		/// Replaces the 11.25 pt bold default.
		/// </summary>
		public void setFontBig(FontJN value)
		{
			this.fontBig = value;
		}

		public FontJN getFontBig()
		{
			return this.fontBig;
		}

		/// <summary>
		/// Replaces the 10 pt regular default.
		/// </summary>
		public void setFontTextControl(FontJN value)
		{
			this.fontTextControl = value;
		}

		public FontJN getFontTextControl()
		{
			return this.fontTextControl;
		}
		
		/// <summary>
		/// Replaces the 9.75 pt bold default.
		/// </summary>
		public void setFontLabelBoldBig(FontJN value)
		{
			this.fontLabelBoldBig = value;
		}
		
		public FontJN getFontLabelBoldBig()
		{
			return this.fontLabelBoldBig;
		}
		
		/// <summary>
		/// Replaces the 10.25 pt bold default.
		/// </summary>
		public void setFontInputBoldBig(FontJN value)
		{
			this.fontInputBoldBig = value;
		}
		
		public FontJN getFontInputBoldBig()
		{
			return this.fontInputBoldBig;
		}
		
		/// <summary>
		/// Replaces the 9.25 pt bold default. The regular input font has the same size but a
		/// separate field.
		/// </summary>
		public void setFontInputBold(FontJN value)
		{
			this.fontInputBold = value;
		}
		
		public FontJN getFontInputBold()
		{
			return this.fontInputBold;
		}
		
		/// <summary>
		/// Independent of setFontButtonNavigation. Changing the unselected navigation font leaves
		/// this one at its own value, and the reverse also holds.
		/// </summary>
		public void setFontButtonNavigation_Selected(FontJN value)
		{
			this.fontButtonNavigation_Selected = value;
		}

		public FontJN getFontButtonNavigation_Selected()
		{
			return this.fontButtonNavigation_Selected;
		}

		/// <summary>
		/// Stores the value with no check. A null is kept as is and handed back by the getter.
		/// </summary>
		public void setFontColorDefault(ColorJN value)
		{
			this.fontColorDefault = value;
		}

		public ColorJN getFontColorDefault()
		{
			return this.fontColorDefault;
		}

		/// <summary>
		/// Replaces the label text colour, which starts as SystemColors.ControlText.
		/// </summary>
		public void setFontColorLabel(ColorJN value)
		{
			this.fontColorLabel = value;
		}

		public ColorJN getFontColorLabel()
		{
			return this.fontColorLabel;
		}

		/// <summary>
		/// Replaces the input text colour, which starts as SystemColors.WindowText.
		/// </summary>
		public void setFontColorInputField(ColorJN value)
		{
			this.fontColorInputField = value;
		}

		public ColorJN getFontColorInputField()
		{
			return this.fontColorInputField;
		}

		/// <summary>
		/// Replaces the (65,70,214) default.
		/// </summary>
		public void setFontColorGroupBoxTitle(ColorJN value)
		{
			this.fontColorGroupBoxTitle = value;
		}

		public ColorJN getFontColorGroupBoxTitle()
		{
			return this.fontColorGroupBoxTitle;
		}

		public void setFontColorButton(ColorJN value)
		{
			this.fontColorButton = value;
		}

		public ColorJN getFontColorButton()
		{
			return this.fontColorButton;
		}

		public void setFontColorButtonNavigation(ColorJN value)
		{
			this.fontColorButtonNavigation = value;
		}
		
		public ColorJN getFontColorButtonNavigation()
		{
			return this.fontColorButtonNavigation;
		}

		/// <summary>
		/// Replaces the white header text. The header font is a separate slot.
		/// </summary>
		public void setFontColorHeader1(ColorJN value)
		{
			this.fontColorHeader1 = value;
		}
		
		public ColorJN getFontColorHeader1()
		{
			return this.fontColorHeader1;
		}

		/// <summary>
		/// The four panel text colour setters are independent. Changing panel 1 leaves panels 2 to
		/// 4 at their current values.
		/// </summary>
		public void setFontColorPanel1(ColorJN value)
		{
			this.fontColorPanel1 = value;
		}
		
		public ColorJN getFontColorPanel1()
		{
			return this.fontColorPanel1;
		}

		public void setFontColorPanel2(ColorJN value)
		{
			this.fontColorPanel2 = value;
		}
		
		public ColorJN getFontColorPanel2()
		{
			return this.fontColorPanel2;
		}

		public void setFontColorPanel3(ColorJN value)
		{
			this.fontColorPanel3 = value;
		}
		
		public ColorJN getFontColorPanel3()
		{
			return this.fontColorPanel3;
		}

		public void setFontColorPanel4(ColorJN value)
		{
			this.fontColorPanel4 = value;
		}

		public ColorJN getFontColorPanel4()
		{
			return this.fontColorPanel4;
		}
		
		/// <summary>
		/// Replaces the white default. No other background is derived from this one.
		/// </summary>
		public void setBackColorControl(ColorJN value)
		{
			this.backColorControl = value;
		}

		public ColorJN getBackColorControl()
		{
			return this.backColorControl;
		}
		
		/// <summary>
		/// Panels 1, 3 and 7 start with the same blue but have separate setters, so this call
		/// changes only panel 1.
		/// </summary>
		public void setBackColorPanel1(ColorJN value)
		{
			this.backColorPanel1 = value;
		}

		public ColorJN getBackColorPanel1()
		{
			return this.backColorPanel1;
		}

		public void setBackColorPanel2(ColorJN value)
		{
			this.backColorPanel2 = value;
		}
		
		public ColorJN getBackColorPanel2()
		{
			return this.backColorPanel2;
		}

		public void setBackColorPanel3(ColorJN value)
		{
			this.backColorPanel3 = value;
		}

		public ColorJN getBackColorPanel3()
		{
			return this.backColorPanel3;
		}

		public void setBackColorPanel4(ColorJN value)
		{
			this.backColorPanel4 = value;
		}

		public ColorJN getBackColorPanel4()
		{
			return this.backColorPanel4;
		}
		
		/// <summary>
		/// Panel 7 has only a background colour; there is no fontColorPanel7.
		/// </summary>
		public void setBackColorPanel7(ColorJN value)
		{
			this.backColorPanel7 = value;
		}

		public ColorJN getBackColorPanel7()
		{
			return this.backColorPanel7;
		}

		public void setBackColorInputField(ColorJN value)
		{
			this.backColorInputField = value;
		}
		
		public ColorJN getBackColorInputField()
		{
			return this.backColorInputField;
		}

		/// <summary>
		/// Changes only the mandatory background. Normal input fields keep backColorInputField.
		/// </summary>
		public void setBackColorInputFieldMandatory(ColorJN value)
		{
			this.backColorInputFieldMandatory = value;
		}
		
		public ColorJN getBackColorInputFieldMandatory()
		{
			return this.backColorInputFieldMandatory;
		}

		public void setBackColorButton(ColorJN value)
		{
			this.backColorButton = value;
		}
		
		public ColorJN getBackColorButton()
		{
			return this.backColorButton;
		}

		public void setBackColorButtonNavigation(ColorJN value)
		{
			this.backColorButtonNavigation = value;
		}

		public ColorJN getBackColorButtonNavigation()
		{
			return this.backColorButtonNavigation;
		}
		
		/// <summary>
		/// Replaces the white menu strip background.
		/// </summary>
		public void setBackColorMenustrip(ColorJN value)
		{
			this.backColorMenustrip = value;
		}
		
		public ColorJN getBackColorMenustrip()
		{
			return this.backColorMenustrip;
		}
		
		/// <summary>
		/// Border colour for regular buttons, default (127,157,185).
		/// </summary>
		public void setBorderColorButton(ColorJN value)
		{
			this.borderColorButton = value;
		}
		
		public ColorJN getBorderColorButton()
		{
			return this.borderColorButton;
		}
		
		public void setBorderColorButtonNavigation(ColorJN value)
		{
			this.borderColorButtonNavigation = value;
		}
		
		public ColorJN getBorderColorButtonNavigation()
		{
			return this.borderColorButtonNavigation;
		}
		
		/// <summary>
		/// Gradient colour for the selected state. It defaults to white, the same as the main
		/// colour below.
		/// </summary>
		public void setButtonSelectedBackGradientColor_Selected(ColorJN value)
		{
			this.buttonSelectedBackGradientColor_Selected = value;
		}
		
		public ColorJN getButtonSelectedBackGradientColor_Selected()
		{
			return this.buttonSelectedBackGradientColor_Selected;
		}
		
		public void setButtonSelectedBackGradientMainColor_Selected(ColorJN value)
		{
			this.buttonSelectedBackGradientMainColor_Selected = value;
		}
		
		public ColorJN getButtonSelectedBackGradientMainColor_Selected()
		{
			return this.buttonSelectedBackGradientMainColor_Selected;
		}
		
		/// <summary>
		/// Selected text defaults to (25,96,138), the inverse of the white deselected text.
		/// </summary>
		public void setButtonForeColor_Selected(ColorJN value)
		{
			this.buttonForeColor_Selected = value;
		}
		
		public ColorJN getButtonForeColor_Selected()
		{
			return this.buttonForeColor_Selected;
		}
		
		public void setButtonFrameColor_Selected(ColorJN value)
		{
			this.buttonFrameColor_Selected = value;
		}
		
		public ColorJN getButtonFrameColor_Selected()
		{
			return this.buttonFrameColor_Selected;
		}
		
		public void setButtonFrameShadowColor_Selected(ColorJN value)
		{
			this.buttonFrameShadowColor_Selected = value;
		}
		
		public ColorJN getButtonFrameShadowColor_Selected()
		{
			return this.buttonFrameShadowColor_Selected;
		}

		/// <summary>
		/// The Deselected slots default to the fill blue (25,96,138) rather than the white used for
		/// the selected state.
		/// </summary>
		public void setButtonSelectedBackGradientColor_Deselected(ColorJN value)
		{
			this.buttonSelectedBackGradientColor_Deselected = value;
		}
		
		public ColorJN getButtonSelectedBackGradientColor_Deselected()
		{
			return this.buttonSelectedBackGradientColor_Deselected;
		}
		
		public void setButtonSelectedBackGradientMainColor_Deselected(ColorJN value)
		{
			this.buttonSelectedBackGradientMainColor_Deselected = value;
		}
		
		public ColorJN getButtonSelectedBackGradientMainColor_Deselected()
		{
			return this.buttonSelectedBackGradientMainColor_Deselected;
		}
		
		/// <summary>
		/// Deselected text defaults to white.
		/// </summary>
		public void setButtonForeColor_Deselected(ColorJN value)
		{
			this.buttonForeColor_Deselected = value;
		}
		
		public ColorJN getButtonForeColor_Deselected()
		{
			return this.buttonForeColor_Deselected;
		}
		
		public void setButtonFrameColor_Deselected(ColorJN value)
		{
			this.buttonFrameColor_Deselected = value;
		}
		
		public ColorJN getButtonFrameColor_Deselected()
		{
			return this.buttonFrameColor_Deselected;
		}
		
		public void setButtonFrameShadowColor_Deselected(ColorJN value)
		{
			this.buttonFrameShadowColor_Deselected = value;
		}
		
		public ColorJN getButtonFrameShadowColor_Deselected()
		{
			return this.buttonFrameShadowColor_Deselected;
		}
		
		/// <summary>
		/// The Enabled slots are independent fields, so changing them leaves the Deselected values
		/// untouched.
		/// </summary>
		public void setButtonSelectedBackGradientColor_Enabled(ColorJN value)
		{
			this.buttonSelectedBackGradientColor_Enabled = value;
		}
		
		public ColorJN getButtonSelectedBackGradientColor_Enabled()
		{
			return this.buttonSelectedBackGradientColor_Enabled;
		}
		
		public void setButtonSelectedBackGradientMainColor_Enabled(ColorJN value)
		{
			this.buttonSelectedBackGradientMainColor_Enabled = value;
		}
		
		public ColorJN getButtonSelectedBackGradientMainColor_Enabled()
		{
			return this.buttonSelectedBackGradientMainColor_Enabled;
		}
		
		public void setButtonForeColor_Enabled(ColorJN value)
		{
			this.buttonForeColor_Enabled = value;
		}
		
		public ColorJN getButtonForeColor_Enabled()
		{
			return this.buttonForeColor_Enabled;
		}
		
		public void setButtonFrameColor_Enabled(ColorJN value)
		{
			this.buttonFrameColor_Enabled = value;
		}
		
		public ColorJN getButtonFrameColor_Enabled()
		{
			return this.buttonFrameColor_Enabled;
		}
		
		public void setButtonFrameShadowColor_Enabled(ColorJN value)
		{
			this.buttonFrameShadowColor_Enabled = value;
		}
		
		public ColorJN getButtonFrameShadowColor_Enabled()
		{
			return this.buttonFrameShadowColor_Enabled;
		}
		
		/// <summary>
		/// The Disabled fill defaults to (25,96,138), matching the enabled fill.
		/// </summary>
		public void setButtonSelectedBackGradientColor_Disabled(ColorJN value)
		{
			this.buttonSelectedBackGradientColor_Disabled = value;
		}
		
		public ColorJN getButtonSelectedBackGradientColor_Disabled()
		{
			return this.buttonSelectedBackGradientColor_Disabled;
		}
		
		public void setButtonSelectedBackGradientMainColor_Disabled(ColorJN value)
		{
			this.buttonSelectedBackGradientMainColor_Disabled = value;
		}
		
		public ColorJN getButtonSelectedBackGradientMainColor_Disabled()
		{
			return this.buttonSelectedBackGradientMainColor_Disabled;
		}
		
		/// <summary>
		/// Disabled text defaults to grey (192,192,192).
		/// </summary>
		public void setButtonForeColor_Disabled(ColorJN value)
		{
			this.buttonForeColor_Disabled = value;
		}
		
		public ColorJN getButtonForeColor_Disabled()
		{
			return this.buttonForeColor_Disabled;
		}
		
		public void setButtonFrameColor_Disabled(ColorJN value)
		{
			this.buttonFrameColor_Disabled = value;
		}
		
		public ColorJN getButtonFrameColor_Disabled()
		{
			return this.buttonFrameColor_Disabled;
		}
		
		public void setButtonFrameShadowColor_Disabled(ColorJN value)
		{
			this.buttonFrameShadowColor_Disabled = value;
		}
		
		public ColorJN getButtonFrameShadowColor_Disabled()
		{
			return this.buttonFrameShadowColor_Disabled;
		}


		public void setBorderSizeButtonNavigation(int value)
		{
			this.borderSizeButtonNavigation = value;
		}
		
		public int getBorderSizeButtonNavigation()
		{
			return this.borderSizeButtonNavigation;
		}
		
		/// <summary>
		/// The info button has one set of four colours with no state variants, and this setter
		/// changes its gradient colour.
		/// </summary>
		public void setInfoButtonSelectedBackGradientColor(ColorJN value)
		{
			this.infoButtonSelectedBackGradientColor = value;
		}
		
		public ColorJN getInfoButtonSelectedBackGradientColor()
		{
			return this.infoButtonSelectedBackGradientColor;
		}
		
		public void setInfoButtonSelectedBackGradientMainColor(ColorJN value)
		{
			this.infoButtonSelectedBackGradientMainColor = value;
		}
		
		public ColorJN getInfoButtonSelectedBackGradientMainColor()
		{
			return this.infoButtonSelectedBackGradientMainColor;
		}
		
		/// <summary>
		/// Info frame colour, default grey (192,192,192).
		/// </summary>
		public void setInfoButtonFrameColor(ColorJN value)
		{
			this.infoButtonFrameColor = value;
		}
		
		public ColorJN getInfoButtonFrameColor()
		{
			return this.infoButtonFrameColor;
		}
		
		public void setInfoButtonFrameShadowColor(ColorJN value)
		{
			this.infoButtonFrameShadowColor = value;
		}
		
		public ColorJN getInfoButtonFrameShadowColor()
		{
			return this.infoButtonFrameShadowColor;
		}

		/// <summary>
		/// Replaces the plain chart blue (36,137,198).
		/// </summary>
		public void setChartColorBLAU(ColorJN value)
		{
			this.chartColorBLAU = value;
		}
		
		public ColorJN getChartColorBLAU()
		{
			return this.chartColorBLAU;
		}

		public void setChartColorGELB(ColorJN value)
		{
			this.chartColorGELB = value;
		}

		public ColorJN getChartColorGELB()
		{
			return this.chartColorGELB;
		}

		public void setChartColorWEINROT(ColorJN value)
		{
			this.chartColorWEINROT = value;
		}

		public ColorJN getChartColorWEINROT()
		{
			return this.chartColorWEINROT;
		}
		
		/// <summary>
		/// Changes only the plain green. ChartColorWuZGRUEN keeps its own value even though both
		/// start at (54,162,9).
		/// </summary>
		public void setChartColorGRUEN(ColorJN value)
		{
			this.chartColorGRUEN = value;
		}

		public ColorJN getChartColorGRUEN()
		{
			return this.chartColorGRUEN;
		}

		public void setChartColorWuZGRUEN(ColorJN value)
		{
			this.chartColorWuZGRUEN = value;
		}

		public ColorJN getChartColorWuZGRUEN()
		{
			return this.chartColorWuZGRUEN;
		}

		public void setChartColorWuZGELB(ColorJN value)
		{
			this.chartColorWuZGELB = value;
		}

		public ColorJN getChartColorWuZGELB()
		{
			return this.chartColorWuZGELB;
		}


		/// <summary>
		/// Changes only the WuZ red. ChartColorWEINROT and ChartColorSTEUERERSPARNIS are separate
		/// fields with the same default.
		/// </summary>
		public void setChartColorWuZROT(ColorJN value)
		{
			this.chartColorWuZROT = value;
		}

		public ColorJN getChartColorWuZROT()
		{
			return this.chartColorWuZROT;
		}

		/// <summary>
		/// Replaces the mid grey (128,128,128) default.
		/// </summary>
		public void setChartColorWuZGRAU(ColorJN value)
		{
			this.chartColorWuZGRAU = value;
		}

		public ColorJN getChartColorWuZGRAU()
		{
			return this.chartColorWuZGRAU;
		}
		
		public void setChartColorGELB_ORANGE(ColorJN value)
		{
			this.chartColorGELB_ORANGE = value;
		}
		
		public ColorJN getChartColorGELB_ORANGE()
		{
			return this.chartColorGELB_ORANGE;
		}

		/// <summary>
		/// Changes only the pension-product colour. ChartColorBESTEHENDE_BU_VERSORGUNG starts with
		/// the same value but is a separate field.
		/// </summary>
		public void setChartColorUMGESETZTE_RentenProdukte(ColorJN value)
		{
			this.chartColorUMGESETZTE_RentenProdukte = value;
		}
		
		public ColorJN getChartColorUMGESETZTE_RentenProdukte()
		{
			return this.chartColorUMGESETZTE_RentenProdukte;
		}

		public void setChartColorBESTEHENDE_BU_VERSORGUNG(ColorJN value)
		{
			this.chartColorBESTEHENDE_BU_VERSORGUNG = value;
		}
		
		public ColorJN getChartColorBESTEHENDE_BU_VERSORGUNG()
		{
			return this.chartColorBESTEHENDE_BU_VERSORGUNG;
		}
		
		public void setChartColorUMGESETZTE_KapitalProdukte(ColorJN value)
		{
			this.chartColorUMGESETZTE_KapitalProdukte = value;
		}

		public ColorJN getChartColorUMGESETZTE_KapitalProdukte()
		{
			return this.chartColorUMGESETZTE_KapitalProdukte;
		}

		public void setChartColorREALBEITRAG(ColorJN value)
		{
			this.chartColorREALBEITRAG = value;
		}
		
		public ColorJN getChartColorREALBEITRAG()
		{
			return this.chartColorREALBEITRAG;
		}

		/// <summary>
		/// Independent of ChartColorWEINROT, although both default to (191,0,0).
		/// </summary>
		public void setChartColorSTEUERERSPARNIS(ColorJN value)
		{
			this.chartColorSTEUERERSPARNIS = value;
		}

		public ColorJN getChartColorSTEUERERSPARNIS()
		{
			return this.chartColorSTEUERERSPARNIS;
		}

		public void setChartColorSchwereKrankheitenVorsorge(ColorJN value)
		{
			this.chartColorSchwereKrankheitenVorsorge = value;
		}
		
		public ColorJN getChartColorSchwereKrankheitenVorsorge()
		{
			return this.chartColorSchwereKrankheitenVorsorge;
		}

		/// <summary>
		/// Replaces the lighter mouse-over colour (76,144,207) for product labels.
		/// </summary>
		public void setForeColorStartseiteProductLabelsOnMouseOver(ColorJN value)
		{
			this.foreColorStartseiteProductLabelsOnMouseOver = value;
		}

		public ColorJN getForeColorStartseiteProductLabelsOnMouseOver()
		{
			return this.foreColorStartseiteProductLabelsOnMouseOver;
		}

		public void setForeColorStartseiteProductLabelsDefault(ColorJN value)
		{
			this.foreColorStartseiteProductLabelsDefault = value;
		}
		
		public ColorJN getForeColorStartseiteProductLabelsDefault()
		{
			return this.foreColorStartseiteProductLabelsDefault;
		}
		
		/// <summary>
		/// Replaces the 11.25 pt regular product label font.
		/// </summary>
		public void setFontStartseiteProductLabels(FontJN value)
		{
			this.fontStartseiteProductLabels = value;
		}
		
		public FontJN getFontStartseiteProductLabels()
		{
			return this.fontStartseiteProductLabels;
		}

		public void setForeColorStartseiteProductHeader(ColorJN value)
		{
			this.foreColorStartseiteProductHeader = value;
		}
		
		public ColorJN getForeColorStartseiteProductHeader()
		{
			return this.foreColorStartseiteProductHeader;
		}

		public void setForeColorStartseiteProductSubHeader(ColorJN value)
		{
			this.foreColorStartseiteProductSubHeader = value;
		}

		public ColorJN getForeColorStartseiteProductSubHeader()
		{
			return this.foreColorStartseiteProductSubHeader;
		}

		/// <summary>
		/// Replaces the 11.5 pt bold header font.
		/// </summary>
		public void setFontStartseiteProductHeader(FontJN value)
		{
			this.fontStartseiteProductHeader = value;
		}

		public FontJN getFontStartseiteProductHeader()
		{
			return this.fontStartseiteProductHeader;
		}

		public void setFontStartseiteProductSubHeader(FontJN value)
		{
			this.fontStartseiteProductSubHeader = value;
		}

		public FontJN getFontStartseiteProductSubHeader()
		{
			return this.fontStartseiteProductSubHeader;
		}

		/// <summary>
		/// Replaces the (106,157,184) default for the first panel header.
		/// </summary>
		public void setBackColorStartseitePanelHeader1(ColorJN value)
		{
			this.backColorStartseitePanelHeader1 = value;
		}

		public ColorJN getBackColorStartseitePanelHeader1()
		{
			return this.backColorStartseitePanelHeader1;
		}

		public void setBackColorStartseitePanelHeader2(ColorJN value)
		{
			this.backColorStartseitePanelHeader2 = value;
		}

		public ColorJN getBackColorStartseitePanelHeader2()
		{
			return this.backColorStartseitePanelHeader2;
		}
		
		public void setFontColorButtonMainframe(ColorJN value)
		{
			this.fontColorButtonMainframe = value;
		}

		public ColorJN getFontColorButtonMainframe()
		{
			return this.fontColorButtonMainframe;
		}

		/// <summary>
		/// Replaces the logo background, which initUIStyle sets with the four-value ColorJN
		/// constructor.
		/// </summary>
		public void setBackColorStartseiteLogo(ColorJN value)
		{
			this.backColorStartseiteLogo = value;
		}

		public ColorJN getBackColorStartseiteLogo()
		{
			return this.backColorStartseiteLogo;
		}

		public void setFontColorTextMainframe(ColorJN value)
		{
			this.fontColorTextMainframe = value;
		}

		public ColorJN getFontColorTextMainframe()
		{
			return this.fontColorTextMainframe;
		}
		
		/// <summary>
		/// Replaces the pure red (255,0,0) warning colour.
		/// </summary>
		public void setFontColorLabelWarning(ColorJN value)
		{
			this.fontColorLabelWarning = value;
		}

		public ColorJN getFontColorLabelWarning()
		{
			return this.fontColorLabelWarning;
		}

		/// <summary>
		/// Replaces the 9.75 pt bold mainframe button font.
		/// </summary>
		public void setFontButtonMainframe(FontJN value)
		{
			this.fontButtonMainframe = value;
		}
		
		public FontJN getFontButtonMainframe()
		{
			return this.fontButtonMainframe;
		}

		/// <summary>
		/// Modal dialog. It blocks construction of the style until the user confirms.
		/// </summary>
		private void showFontError()
		{
			// MessageBoxIcon.Hand shows the error icon, and OK is the only button. The call
			// returns once the user clicks OK, and setDefaultFont then returns normally.
			MessageBox.Show("Fehler beim Laden der Schriftart \"Arial\". Bitte installieren Sie die Schriftart \"Arial\"", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Hand);
		}
		
		/// <summary>
		/// Creates a new Font on every call. The caller owns it, and Font is IDisposable.
		/// </summary>
		public Font getFontDefaultBold()
		{
			// getFontDefault returns a FontJN, which is converted implicitly to Font for this
			// constructor. The constructor keeps the prototype's family and size and applies Bold.
			// Example: Arial 8.75 regular gives Arial 8.75 bold.
			return new Font(getFontDefault(), FontStyle.Bold);
		}
		
		/// <summary>
		/// Like getFontDefaultBold, this returns a new Font each call for the caller to dispose.
		/// </summary>
		public Font getFontDefaultUnderline()
		{
			// Same conversion as getFontDefaultBold, but the style given replaces the prototype's
			// style. A bold base font would come back underlined and not bold.
			return new Font(getFontDefault(), FontStyle.Underline);
		}
		
		/// <summary>
		/// Throws if fontDefault is null, for example after every fallback font has failed.
		/// </summary>
		public FontFamily getFontDefaultFamily()
		{
			// Reads the live field, so after setFontDefault this returns the new family.
			return this.fontDefault.getFontValue().FontFamily;
		}
		
		// PROPERTIES:
		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("Standard-Schriftfarbe für sämtliche Controls")]
		public FontJN FontDefault
		{
			// Same field as getFontDefault and setFontDefault.
			get { return this.fontDefault; }
			set { this.fontDefault = value; }
		}

		/// <summary>
		/// Computed, with no backing field. It returns a new Font on every read, and is hidden from
		/// property grids.
		/// </summary>
		[System.ComponentModel.Browsable(false)]
		public Font FontDefaultBold
		{
			get
			{
				// Goes through the FontDefault property, which reads the same field, so the result
				// matches getFontDefaultBold.
				return new Font(FontDefault, FontStyle.Bold);
			}
		}
		
		/// <summary>
		/// Browsable(false) keeps this computed font out of the property grid. It has no setter, so
		/// there would be nothing to edit.
		/// </summary>
		[System.ComponentModel.Browsable(false)]
		public Font FontDefaultUnderline
		{
			get
			{
				// A new underlined Font on each read, which the caller must dispose, the same as
				// getFontDefaultUnderline.
				return new Font(FontDefault, FontStyle.Underline);
			}
		}
		
		/// <summary>
		/// Computed from fontDefault on every read. It is not a separate setting.
		/// </summary>
		[System.ComponentModel.Browsable(false)]
		public FontFamily FontDefaultFamily
		{
			get
			{
				// Same expression as getFontDefaultFamily. It throws in the same way when
				// fontDefault is null.
				return this.fontDefault.getFontValue().FontFamily;
			}
		}
		
		/// <summary>
		/// The Category names group properties in a PropertyGrid into fonts, text colours,
		/// backgrounds, buttons, chart colours and start page. The empty Description leaves the
		/// grid's help text blank for this entry.
		/// </summary>
		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontInputField
		{
			get { return this.fontInputField; }
			set { this.fontInputField = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontGroupBoxTitle
		{
			get { return this.fontGroupBoxTitle; }
			set { this.fontGroupBoxTitle = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontButton
		{
			get { return this.fontButton; }
			set { this.fontButton = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontButtonNavigation
		{
			get { return this.fontButtonNavigation; }
			set { this.fontButtonNavigation = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontHeader1
		{
			get { return this.fontHeader1; }
			set { this.fontHeader1 = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontSmall
		{
			get { return this.fontSmall; }
			set { this.fontSmall = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontBig
		{
			get { return this.fontBig; }
			set { this.fontBig = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontTextControl
		{
			get { return this.fontTextControl; }
			set { this.fontTextControl = value; }
		}
		
		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontLabelBoldBig
		{
			get { return this.fontLabelBoldBig; }
			set { this.fontLabelBoldBig = value; }
		}

		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontInputBoldBig
		{
			get { return this.fontInputBoldBig; }
			set { this.fontInputBoldBig = value; }
		}
		
		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("")]
		public FontJN FontInputBold
		{
			get { return this.fontInputBold; }
			set { this.fontInputBold = value; }
		}
		
		/// <summary>
		/// Apart from FontDefault, this is the only property with a non-empty Description.
		/// </summary>
		[System.ComponentModel.Category("Schriftarten"),
		System.ComponentModel.Description("für Beispielkunde only")]
		public FontJN FontButtonNavigation_Selected
		{
			get { return this.fontButtonNavigation_Selected; }
			set { this.fontButtonNavigation_Selected = value; }
		}


		/// <summary>
		/// Text colour category. Each property here shares its field with the get/set method pair
		/// of the same name.
		/// </summary>
		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorDefault
		{
			get { return this.fontColorDefault; }
			set { this.fontColorDefault = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorLabel
		{
			get { return this.fontColorLabel; }
			set { this.fontColorLabel = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorInputField
		{
			get { return this.fontColorInputField; }
			set { this.fontColorInputField = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorGroupBoxTitle
		{
			get { return this.fontColorGroupBoxTitle; }
			set { this.fontColorGroupBoxTitle = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorButton
		{
			get { return this.fontColorButton; }
			set { this.fontColorButton = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorButtonNavigation
		{
			get { return this.fontColorButtonNavigation; }
			set { this.fontColorButtonNavigation = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorHeader1
		{
			get { return this.fontColorHeader1; }
			set { this.fontColorHeader1 = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorPanel1
		{
			get { return this.fontColorPanel1; }
			set { this.fontColorPanel1 = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorPanel2
		{
			get { return this.fontColorPanel2; }
			set { this.fontColorPanel2 = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorPanel3
		{
			get { return this.fontColorPanel3; }
			set { this.fontColorPanel3 = value; }
		}

		[System.ComponentModel.Category("Schriftfarben"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorPanel4
		{
			get { return this.fontColorPanel4; }
			set { this.fontColorPanel4 = value; }
		}

		/// <summary>
		/// Background colour category, covering controls, panels 1 to 4 and 7, input fields,
		/// buttons and the menu strip.
		/// </summary>
		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorControl
		{
			get { return this.backColorControl; }
			set { this.backColorControl = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorPanel1
		{
			get { return this.backColorPanel1; }
			set { this.backColorPanel1 = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorPanel2
		{
			get { return this.backColorPanel2; }
			set { this.backColorPanel2 = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorPanel3
		{
			get { return this.backColorPanel3; }
			set { this.backColorPanel3 = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorPanel4
		{
			get { return this.backColorPanel4; }
			set { this.backColorPanel4 = value; }
		}
		
		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorPanel7
		{
			get { return this.backColorPanel7; }
			set { this.backColorPanel7 = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorInputField
		{
			get { return this.backColorInputField; }
			set { this.backColorInputField = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorInputFieldMandatory
		{
			get { return this.backColorInputFieldMandatory; }
			set { this.backColorInputFieldMandatory = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorButton
		{
			get { return this.backColorButton; }
			set { this.backColorButton = value; }
		}

		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorButtonNavigation
		{
			get { return this.backColorButtonNavigation; }
			set { this.backColorButtonNavigation = value; }
		}
		
		[System.ComponentModel.Category("Hintergrundfarben"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorMenustrip
		{
			get { return this.backColorMenustrip; }
			set { this.backColorMenustrip = value; }
		}
		

		/// <summary>
		/// The Buttons category holds the border colours, all four button state sets, the
		/// navigation border width and the info-button colours.
		/// </summary>
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN BorderColorButton
		{
			get { return this.borderColorButton; }
			set { this.borderColorButton = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN BorderColorButtonNavigation
		{
			get { return this.borderColorButtonNavigation; }
			set { this.borderColorButtonNavigation = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientColor_Selected
		{
			get { return this.buttonSelectedBackGradientColor_Selected; }
			set { this.buttonSelectedBackGradientColor_Selected = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientMainColor_Selected
		{
			get { return this.buttonSelectedBackGradientMainColor_Selected; }
			set { this.buttonSelectedBackGradientMainColor_Selected = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonForeColor_Selected
		{
			get { return this.buttonForeColor_Selected; }
			set { this.buttonForeColor_Selected = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameColor_Selected
		{
			get { return this.buttonFrameColor_Selected; }
			set { this.buttonFrameColor_Selected = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameShadowColor_Selected
		{
			get { return this.buttonFrameShadowColor_Selected; }
			set { this.buttonFrameShadowColor_Selected = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientColor_Deselected
		{
			get { return this.buttonSelectedBackGradientColor_Deselected; }
			set { this.buttonSelectedBackGradientColor_Deselected = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientMainColor_Deselected
		{
			get { return this.buttonSelectedBackGradientMainColor_Deselected; }
			set { this.buttonSelectedBackGradientMainColor_Deselected = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonForeColor_Deselected
		{
			get { return this.buttonForeColor_Deselected; }
			set { this.buttonForeColor_Deselected = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameColor_Deselected
		{
			get { return this.buttonFrameColor_Deselected; }
			set { this.buttonFrameColor_Deselected = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameShadowColor_Deselected
		{
			get { return this.buttonFrameShadowColor_Deselected; }
			set { this.buttonFrameShadowColor_Deselected = value; }
		}
		
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientColor_Enabled
		{
			get { return this.buttonSelectedBackGradientColor_Enabled; }
			set { this.buttonSelectedBackGradientColor_Enabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientMainColor_Enabled
		{
			get { return this.buttonSelectedBackGradientMainColor_Enabled; }
			set { this.buttonSelectedBackGradientMainColor_Enabled = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonForeColor_Enabled
		{
			get { return this.buttonForeColor_Enabled; }
			set { this.buttonForeColor_Enabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameColor_Enabled
		{
			get { return this.buttonFrameColor_Enabled; }
			set { this.buttonFrameColor_Enabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameShadowColor_Enabled
		{
			get { return this.buttonFrameShadowColor_Enabled; }
			set { this.buttonFrameShadowColor_Enabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientColor_Disabled
		{
			get { return this.buttonSelectedBackGradientColor_Disabled; }
			set { this.buttonSelectedBackGradientColor_Disabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonSelectedBackGradientMainColor_Disabled
		{
			get { return this.buttonSelectedBackGradientMainColor_Disabled; }
			set { this.buttonSelectedBackGradientMainColor_Disabled = value; }
		}

		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonForeColor_Disabled
		{
			get { return this.buttonForeColor_Disabled; }
			set { this.buttonForeColor_Disabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameColor_Disabled
		{
			get { return this.buttonFrameColor_Disabled; }
			set { this.buttonFrameColor_Disabled = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN ButtonFrameShadowColor_Disabled
		{
			get { return this.buttonFrameShadowColor_Disabled; }
			set { this.buttonFrameShadowColor_Disabled = value; }
		}

		/// <summary>
		/// The only property in the Buttons category that is not a ColorJN.
		/// </summary>
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public int BorderSizeButtonNavigation
		{
			get { return this.borderSizeButtonNavigation; }
			set { this.borderSizeButtonNavigation = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN InfoButtonSelectedBackGradientColor
		{
			get { return this.infoButtonSelectedBackGradientColor; }
			set { this.infoButtonSelectedBackGradientColor = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN InfoButtonSelectedBackGradientMainColor
		{
			get { return this.infoButtonSelectedBackGradientMainColor; }
			set { this.infoButtonSelectedBackGradientMainColor = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN InfoButtonFrameColor
		{
			get { return this.infoButtonFrameColor; }
			set { this.infoButtonFrameColor = value; }
		}
		
		[System.ComponentModel.Category("Buttons"),
		System.ComponentModel.Description("")]
		public ColorJN InfoButtonFrameShadowColor
		{
			get { return this.infoButtonFrameShadowColor; }
			set { this.infoButtonFrameShadowColor = value; }
		}

		/// <summary>
		/// Chart colour category. Every chart colour field has a property here.
		/// </summary>
		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorBLAU
		{
			get { return this.chartColorBLAU; }
			set { this.chartColorBLAU = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorGELB
		{
			get { return this.chartColorGELB; }
			set { this.chartColorGELB = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorWEINROT
		{
			get { return this.chartColorWEINROT; }
			set { this.chartColorWEINROT = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorGRUEN
		{
			get { return this.chartColorGRUEN; }
			set { this.chartColorGRUEN = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorWuZGRUEN
		{
			get { return this.chartColorWuZGRUEN; }
			set { this.chartColorWuZGRUEN = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorWuZGELB
		{
			get { return this.chartColorWuZGELB; }
			set { this.chartColorWuZGELB = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorWuZROT
		{
			get { return this.chartColorWuZROT; }
			set { this.chartColorWuZROT = value; }
		}
		
		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorWuZGRAU
		{
			get { return this.chartColorWuZGRAU; }
			set { this.chartColorWuZGRAU = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorGELB_ORANGE
		{
			get { return this.chartColorGELB_ORANGE; }
			set { this.chartColorGELB_ORANGE = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorUMGESETZTE_RentenProdukte
		{
			get { return this.chartColorUMGESETZTE_RentenProdukte; }
			set { this.chartColorUMGESETZTE_RentenProdukte = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorBESTEHENDE_BU_VERSORGUNG
		{
			get { return this.chartColorBESTEHENDE_BU_VERSORGUNG; }
			set { this.chartColorBESTEHENDE_BU_VERSORGUNG = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorUMGESETZTE_KapitalProdukte
		{
			get { return this.chartColorUMGESETZTE_KapitalProdukte; }
			set { this.chartColorUMGESETZTE_KapitalProdukte = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorREALBEITRAG
		{
			get { return this.chartColorREALBEITRAG; }
			set { this.chartColorREALBEITRAG = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorSTEUERERSPARNIS
		{
			get { return this.chartColorSTEUERERSPARNIS; }
			set { this.chartColorSTEUERERSPARNIS = value; }
		}

		[System.ComponentModel.Category("Chartfarben"),
		System.ComponentModel.Description("")]
		public ColorJN ChartColorSchwereKrankheitenVorsorge
		{
			get { return this.chartColorSchwereKrankheitenVorsorge; }
			set { this.chartColorSchwereKrankheitenVorsorge = value; }
		}

		/// <summary>
		/// The Startseite category also holds the mainframe button text colour, the logo background
		/// and the mainframe button font.
		/// </summary>
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN ForeColorStartseiteProductLabelsOnMouseOver
		{
			get { return this.foreColorStartseiteProductLabelsOnMouseOver; }
			set { this.foreColorStartseiteProductLabelsOnMouseOver = value; }
		}
		
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN ForeColorStartseiteProductLabelsDefault
		{
			get { return this.foreColorStartseiteProductLabelsDefault; }
			set { this.foreColorStartseiteProductLabelsDefault = value; }
		}
		
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public FontJN FontStartseiteProductLabels
		{
		    // Same field as getFontStartseiteProductLabels and setFontStartseiteProductLabels.
		    get { return this.fontStartseiteProductLabels; } 
		    set { this.fontStartseiteProductLabels = value; } 
		}
		
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN ForeColorStartseiteProductHeader
		{
			get { return this.foreColorStartseiteProductHeader; }
			set { this.foreColorStartseiteProductHeader = value; }
		}

		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN ForeColorStartseiteProductSubHeader
		{
			get { return this.foreColorStartseiteProductSubHeader; }
			set { this.foreColorStartseiteProductSubHeader = value; }
		}
		
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public FontJN FontStartseiteProductHeader
		{
			get { return this.fontStartseiteProductHeader; }
			set { this.fontStartseiteProductHeader = value; }
		}

		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public FontJN FontStartseiteProductSubHeader
		{
			get { return this.fontStartseiteProductSubHeader; }
			set { this.fontStartseiteProductSubHeader = value; }
		}
		
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorStartseitePanelHeader1
		{
			get { return this.backColorStartseitePanelHeader1; }
			set { this.backColorStartseitePanelHeader1 = value; }
		}

		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorStartseitePanelHeader2
		{
			get { return this.backColorStartseitePanelHeader2; }
			set { this.backColorStartseitePanelHeader2 = value; }
		}

		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN FontColorButtonMainframe
		{
			get { return this.fontColorButtonMainframe; }
			set { this.fontColorButtonMainframe = value; }
		}

		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public ColorJN BackColorStartseiteLogo
		{
			get { return this.backColorStartseiteLogo; }
			set { this.backColorStartseiteLogo = value; }
		}
		
		/// <summary>
		/// This property has no Category attribute, so a PropertyGrid lists it under the default
		/// category, not with the Startseite settings.
		/// </summary>
		public ColorJN FontColorTextMainframe
		{
			get { return this.fontColorTextMainframe; }
			set { this.fontColorTextMainframe = value; }
		}
		
		/// <summary>
		/// This property has no Category attribute either, so it also lands in the grid's default
		/// category.
		/// </summary>
		public ColorJN FontColorLabelWarning
		{
			get { return this.fontColorLabelWarning; }
			set { this.fontColorLabelWarning = value; }
		}

		/// <summary>
		/// It appears in the Startseite group even though it follows two uncategorised properties,
		/// because the grid groups by the attribute, not by source order.
		/// </summary>
		[System.ComponentModel.Category("Startseite"),
		System.ComponentModel.Description("")]
		public FontJN FontButtonMainframe
		{
			get { return this.fontButtonMainframe; }
			set { this.fontButtonMainframe = value; }
		}
	}
}
