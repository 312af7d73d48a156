/*
 * Builds a vertical stack of navigation buttons for the current program module and keeps their
 * look in step with two indices. A controller registered through registerController triggers
 * module changes and navigation refreshes, which rebuild the buttons in centerPanel from
 * NavigationEntry lists, and navigation changes, which set selectedIndex. A control registered
 * through registerControl pushes validIndex. checkButtonStates combines both indices to disable,
 * enable and highlight the buttons. Clicks do not navigate directly: they turn the button's Tag
 * back into an index and raise requestChangeToElement. A separate info button in the lower split
 * panel is created at most once and opens an HTML info dialog.
 */
using System;

using System.Collections.Generic;



using System.Drawing;

using System.Drawing.Text;


using System.Windows.Forms;


using Common_Base.Config;

using Common_Base.Config.Entities;




using Common_Base.Config.Entities.Types;



using EvraRia.Collection;

using EvraRia.Collection.Interfaces;

using Common_UI.Application.Interfaces;

using Common_UI.ApplicationImplementation.Base;




using Common_UI.Delegates;



using Common_UI.Util;


using Infragistics.Win.Misc;

using Infragistics.Win.UltraWinEditors;

using Infragistics.Win.UltraWinTabControl;


using Common_UI.ApplicationFrames;

using exControlsLib;



namespace Common_UI.Navigation

{
    /// <summary>

    /// Navigation im Framework-Stil Win7-Explorer-Ausprobier

    /// </summary>

    public partial class ButtonNavigation : UIBasisControl, IModulNavigation

    {

        /// <summary>

        /// Auslöser, dass der Nutzer den Modul-Link geklickt hat

        /// </summary>

        public event RequestNavigationChange requestChangeToElement;

        /// <summary>
        /// Stays null until createInfoButton runs, which first happens at the end of the first
        /// refreshNavigation; getInfoButton returns null before that.
        /// </summary>
        private Text3D infoButton = null;



        #region members

        /// <summary>
        /// Highest entry index the user may reach; buttons whose index is greater are disabled. At
        /// -1 every navigation button is disabled as soon as checkButtonStates runs.
        /// </summary>
        private int validIndex = -1;

        /// <summary>
        /// Index of the current navigation entry, compared with each button's Tag in
        /// checkButtonStates; -1 matches no button.
        /// </summary>
        private int selectedIndex = -1;

        #endregion members



        /// <summary>

        /// Konstruktor

        /// </summary>

        public ButtonNavigation()

        {

            // Must come first, because the code below reads splitContainer1 and ultraPictureBox1,
            // which InitializeComponent creates.
            InitializeComponent();



            // Without an application context the configuration is not read, so the logo panel, the
            // info panel and the designer's default look stay as they are.
            if(Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {

                // Panel1 holds the logo picture box, so this flag shows or hides the logo.
                splitContainer1.Panel1.Visible =
                    ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowNavigationLogo();


                // Panel2 is where createInfoButton later places the info button; hiding it hides
                // that button even after it is created.
                splitContainer1.Panel2.Visible =
                    ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowNavigationInfoButton();


                // The logo is drawn as the picture box's background image; its 136x136 size
                // matches the picture box set in the designer.
                this.ultraPictureBox1.Appearance.ImageBackground =
                    Common_Core.Util.ResourceHelper.getResourceImage("GS_2013_Kreisform_EntwickeltVom_136x136.png");



                // setVisualStyle is inherited from UIBasisControl and is only reached when an
                // application context exists.
                this.setVisualStyle();
            }
        }


        /// <summary>
        /// Gives callers, such as subclasses or hosts, access to the info button so they can adjust
        /// it; the result is null until createInfoButton has run.
        /// </summary>
        public Text3D getInfoButton()

        {

            return infoButton;

        }



        #region IModulNavigation Members



        public int getValidIndex()

        {

            return validIndex;

        }



        public int getSelectedIndex()

        {

            return selectedIndex;

        }



        /// <summary>
        /// Hooks all three controller events to this instance. There is no matching unsubscribe
        /// here, so registering the same controller twice makes every handler run twice.
        /// </summary>
        public void registerController(IController controller)

        {

            controller.NavigationGeaendert +=
                new Common_UI.Delegates.NavigationChanged(this.controller_NavigationGeaendert);



            controller.ModulGeaendert +=
                new Common_UI.Delegates.ModulChanged(controller_ModulGeaendert);



            controller.RefreshNavigation += new RefreshNavigation(this.refreshNavigation);

        }



        /// <summary>
        /// The control's validIndexChanged feeds control_validIndexChanged, which is the only place
        /// validIndex changes.
        /// </summary>
        public void registerControl(IControl control)

        {

            control.validIndexChanged +=
                new Common_UI.Delegates.RequestNavigationChange(this.control_validIndexChanged);

        }



        public void setVisible(bool flag)

        {

            this.Visible = flag;

        }

        #endregion



        /// <summary>

        /// Eventhandler, der den Wechsel des ausgewählten Navigationseintrags behandelt.

        /// </summary>

        /// <param name="eintrag"></param>

        private void controller_NavigationGeaendert(NavigationEntry eintrag)

        {

            // Stores only the index; the look of the buttons changes in the following
            // checkButtonStates call.
            this.selectedIndex = eintrag.getIndex();



            this.checkButtonStates();

        }



        private void controller_ModulGeaendert(object o)

        {

            // A null module means no module is active, so the buttons are removed and no new ones
            // are built.
            if (o == null)

            {

                clearNavigation();

            }

            else
            {

                // Any non-null value that is not a ProgrammModul throws InvalidCastException here.
                ProgrammModul modul = (ProgrammModul)o;



                IListJN<NavigationEntry> navigationEintraege = modul.getNavigation();



                // The same rebuild the controller can also start directly through its
                // RefreshNavigation event.
                this.refreshNavigation(navigationEintraege);

            }



            // Repaints the whole control in both branches, after the clear or the rebuild.
            this.Refresh();

        }



        private void refreshNavigation(IListJN<NavigationEntry> navigation)

        {

            // Removes the previous module's buttons and spacers first, so repeated refreshes do
            // not pile up controls.
            this.clearNavigation();



            // Navbuttons in umgekehrter Reihenfolge ins Panel aufnehmen

            // alle Buttons im Navbereich haben button_Click als Eventhandler beim Klick

            for (int i = navigation.size() - 1; i >= 0; i--)
            {

                NavigationEntry element = navigation.get(i);



                // Hidden entries get no button, yet each button keeps its entry's own index in
                // Tag. So with entries 0, 1 and 2 where 1 is hidden, the Tags are 0 and 2 and the
                // index checks in checkButtonStates still line up with the entries.
                if (element.isVisible())
                {

                    Text3D button = createButton();



                    // Stored as a boxed int; button_Click and checkButtonStates read it back
                    // through ToString and Int32.Parse.
                    button.Tag = element.getIndex();  // Index des Buttons

                    button.Text = element.getDisplayText();

                    button.Name = element.getDisplayText();

                    button.Dock = DockStyle.Top;

                    button.TabStop = false;



                    button.Click += new System.EventHandler(this.button_Click);		// ganz wichtig, Eventhandler zuweisen





                    UltraPanel space = new UltraPanel(); // Platz zwischen den Buttons für den Abstand

                    space.Height = 5;

                    space.Dock = DockStyle.Top;





                    // Every control is docked to Top, and WinForms stacks later-added Top-docked
                    // controls above earlier ones, so adding in reverse puts the first visible
                    // entry at the top.
                    this.centerPanel.ClientArea.Controls.Add(button);

                    this.centerPanel.ClientArea.Controls.Add(space);

                }
            }



            // New buttons still carry the disabled colours from createButton until a navigation or
            // valid-index change runs checkButtonStates.
            this.centerPanel.Visible = true;

            this.centerPanel.Refresh();



            // Called on every refresh, but it returns at once after the first time because Panel2
            // already holds the button.
            this.createInfoButton();

        }



        /// <summary>

        /// Eventhandler bei Kicken eines Buttons im SideBar

        /// </summary>

        /// <param name="sender"></param>

        /// <param name="e"></param>

        protected void button_Click(object sender, EventArgs e)

        {

            // Only navigation buttons use this handler, so their Tag always holds an entry index;
            // the info button has its own click handler.
            Text3D klickedesText3D = (Text3D)sender;



            // Event feuern an alle angemeldeten Controller

            this.doRequestChangeToElement(Int32.Parse(klickedesText3D.Tag.ToString()));

        }



        /// <summary>

        /// (Methode) wirft Event an angemeldete Controller

        /// </summary>

        /// <param name="index"></param>

        protected void doRequestChangeToElement(int index)

        {

            // With no subscriber a click does nothing. The clicked button is not highlighted here,
            // because that only happens once the controller reports the change back through
            // NavigationGeaendert.
            if (requestChangeToElement != null)
            {

                // A fresh ValidationErgebnis goes with every request, so subscribers get no
                // validation state from this control.
                requestChangeToElement(index, new ValidationErgebnis());

            }

        }



        /// <summary>
        /// Runs once per control, guarded by whether Panel2 already contains a control. It starts
        /// from createButton's styling and overrides the font, colours and frame to set it apart
        /// from the navigation buttons.
        /// </summary>
        public virtual void createInfoButton()

        {
            if (this.splitContainer1.Panel2.Controls.Count > 0)
            {
                return;
            }


            infoButton = this.createButton();

            infoButton.Text = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getInfoButtonText();
            infoButton.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));

            infoButton.ForeColor = Style.getButtonForeColor_Enabled();

            infoButton.BackGradientColor = Style.getInfoButtonSelectedBackGradientColor();

            infoButton.BackGradientMainColor =
                Style.getInfoButtonSelectedBackGradientMainColor();

            infoButton.BackPathGradient = Text3D.eBackPathGradient.btVertical;

            infoButton.FrameColor = Style.getInfoButtonFrameColor();

            infoButton.FrameShadowColor = Style.getInfoButtonFrameShadowColor();

            infoButton.FrameStyle = Text3D.eFrameStyle.frRoundedBorderFrameEx;
            // The Tag is the text "ignore" rather than an index, and the button sits in Panel2, so
            // checkButtonStates never parses or restyles it.
            infoButton.Tag = "ignore";
            // createButton sets a height of 29, so the info button ends up 33 pixels high.
            infoButton.Height += 4;
            infoButton.Dock = DockStyle.Bottom;
            infoButton.Click -= new System.EventHandler(this.button_Click);
            infoButton.Click += new System.EventHandler(this.createInfoButton_Click);
            // The dock set last is the one that counts, so the button is docked to the top of
            // Panel2.
            infoButton.Dock = DockStyle.Top;


            this.splitContainer1.Panel2.Controls.Add(infoButton);

            infoButton.Cursor = System.Windows.Forms.Cursors.Hand;

            infoButton.Visible = true;
        }



        public virtual void createInfoButton_Click(object sender, EventArgs e)
        {
            // The wait cursor stays until the modal dialog closes; the finally block restores it
            // even if the dialog throws.
            Cursor = Cursors.WaitCursor;
            try
            {
                // ShowDialog blocks until the user closes the info box; the body text is the
                // second info text from the application settings.
                new HTMLInfoBox("InfoHotlineUndServicePerMail", ConfigManager.getInstance().getApplicationSettings().getInfoButtonText2(), string.Empty).ShowDialog();
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        /// <summary>
        /// Methode erzeugt einen Navigationsbutton
        /// </summary>
        /// <returns></returns>
        protected virtual Text3D createButton()
        {
            // Every button is built here in the disabled colour scheme; checkButtonStates later
            // switches it to the enabled, selected or deselected scheme.
            Text3D text3D2 = new exControlsLib.Text3D();

            text3D2.AlphaBlending = ((byte)(255));
            text3D2.ArcMode = Text3D.eArcMode.arcEllipse;
            text3D2.AutoTransparency = true;
            text3D2.BackColor = System.Drawing.Color.Transparent;
            text3D2.BackGradientColor = Style.getButtonSelectedBackGradientColor_Disabled();
            text3D2.BackGradientMainColor = Style.getButtonSelectedBackGradientMainColor_Disabled();
            text3D2.BackGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical;
            text3D2.BackPathGradient = exControlsLib.Text3D.eBackPathGradient.btUpperleftCornerToLowerEdges;
            text3D2.BackStyle = Text3D.eBackStyle.bsGradientRect;
            text3D2.BrushType = Text3D.eBrushType.btGradient;
            text3D2.DistanceX = 2;
            text3D2.DistanceY = 2;
            text3D2.DrawSimpleFrame = false;
            text3D2.EffectFill = Text3D.eEffectFill.effNone;
            text3D2.EllipseCenterPoint = Text3D.eCenterpoint.cpDown;
            text3D2.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            text3D2.FontHighlightColor = System.Drawing.Color.LightSkyBlue;
            text3D2.ForeColor = Style.getButtonForeColor_Disabled();
            text3D2.FrameAlphaBlending = ((byte)(255));
            text3D2.FrameColor = Style.getButtonFrameColor_Disabled();
            text3D2.FrameDistance = exControlsLib.Text3D.eFrameLineWidth.eflw0;
            text3D2.FrameGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal;
            text3D2.FrameShadowColor = Style.getButtonFrameShadowColor_Disabled();
            text3D2.FrameStyle = Text3D.eFrameStyle.frOpenFrameBevelEx;
            text3D2.FreeBackHeader = 0;
            text3D2.FreeBorder = 0;
            text3D2.FreeBorderFrame = 0;
            text3D2.GammaCorrection = exControlsLib.Text3D.eGammaCorrection.gmNone;
            text3D2.GradientMainColor = System.Drawing.Color.LightGray;
            text3D2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal;
            text3D2.GradientShadowColor = System.Drawing.Color.IndianRed;
            text3D2.HotMode = false;
            text3D2.HotModeFontHighlight = true;
            text3D2.HotModeFontUnderline = true;
            text3D2.HotModePictureStyle = exControlsLib.Text3D.eHotModePictureStyle.htColorRotation;
            text3D2.InnerFrameWidth = Text3D.eFrameLineWidth.eflw0;
            // Location has no lasting effect, because every caller sets Dock, which places the
            // button.
            text3D2.Location = new System.Drawing.Point(3, 266);
            text3D2.MainHatchBrush = System.Drawing.Drawing2D.HatchStyle.DiagonalCross;
            text3D2.MirrorEffects = Text3D.eMirrorEffects.meNone;
            text3D2.Mode3D = Text3D.eMode3D.Focus;
            text3D2.NailAlignment = Text3D.eNailAlignment.naLeftBottom;
            text3D2.NailPicture = null;
            text3D2.OuterFrameWidth = Text3D.eFrameLineWidth.eflw0;
            text3D2.Picture = null;
            text3D2.PictureAlignment = Text3D.eTextAlignment.taLeftBottom;
            text3D2.PictureShadowStyle = Text3D.ePictureShadowStyle.psNone;
            text3D2.PictureTransparency = exControlsLib.Text3D.ePictureTransparency.piTrnspar_100;
            text3D2.PolygonWideMode = Text3D.eWideMode.wdDownMode;
            text3D2.RotationDegree = 0;
            text3D2.RotationType = Text3D.eRotationType.rtNone;
            text3D2.ShadowColor = System.Drawing.Color.Transparent;
            text3D2.ShadowHatchBrush = System.Drawing.Drawing2D.HatchStyle.Divot;
            text3D2.ShowPictureInGrayScale = false;
            text3D2.SimpleFrameAlphaBlending = ((byte)(255));
            text3D2.SimpleFrameColor = System.Drawing.Color.DarkGray;
            text3D2.SimpleFrameGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal;
            text3D2.SimpleFrameHatchBrush = System.Drawing.Drawing2D.HatchStyle.DiagonalBrick;
            text3D2.SimpleFrameImage = null;
            text3D2.SimpleFrameSecondColor = System.Drawing.Color.White;
            text3D2.SimpleFrameStyle = Text3D.eStyleSimpleFrame.fsInside;
            text3D2.SimpleFrameWidth = 1;
            // The 29-pixel height is what all navigation buttons get and what the info button adds
            // 4 pixels to.
            text3D2.Size = new System.Drawing.Size(177, 29);
            text3D2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            text3D2.SpecialColorType = Text3D.eSpecialColorType.stColorCorrection;
            text3D2.SpecialEffects = Text3D.eSpecialEffect.seNone;
            text3D2.StretchFactor = Text3D.eStretchFactor.TargatFloor;
            text3D2.TabIndex = 14;
            text3D2.TextAlignment = Text3D.eTextAlignment.taCenterMiddle;
            text3D2.TextRightFromPicture = false;
            text3D2.TextRotationType = exControlsLib.Text3D.eTextRotationType.rtTxtNone;
            text3D2.TransparencyColor = System.Drawing.Color.White;
            text3D2.UseExtendedGradiendPath = false;
            text3D2.UseLinearGradientInExtendedMode = true;
            text3D2.UseSpecialColors = false;
            text3D2.Padding = new Padding(10);

            return text3D2;
        }

        /// <summary>
        /// Hilfsmethode sich bestimmte Aussehen eines Navigationsbuttons,
        /// z.B. bei Auswahl, ab
        /// </summary>
        /// <param name="button"></param>
        protected virtual void selectButton(Text3D button)
        {
            // Sets only the selected-state gradient colours and leaves the normal BackGradient
            // colours from enableButton in place, which checkButtonStates always calls first.
            button.SelectedBackGradientColor = Style.getButtonSelectedBackGradientColor_Selected();

            button.SelectedBackGradientMainColor =
                Style.getButtonSelectedBackGradientMainColor_Selected();

            button.ForeColor = Style.getButtonForeColor_Selected();

            button.FrameColor = Style.getButtonFrameColor_Selected();

            button.FrameShadowColor =
                Style.getButtonFrameShadowColor_Selected();

            button.AuswahlStatus = exControlsLib.Text3D.enAuswahlStatus.asSelected;
        }

        /// <summary>
        /// Methode legt das Aussehen des deselected-Zustand eines Buttons fest.
        /// </summary>
        /// <param name="button"></param>
        protected virtual void deSelectButton(Text3D button)
        {
            // checkButtonStates calls this after enableButton, so these values overwrite the
            // enabled colours for any reachable button that is not the current one.
            button.BackGradientColor = Style.getButtonSelectedBackGradientColor_Deselected();



            button.BackGradientMainColor =
                Style.getButtonSelectedBackGradientColor_Deselected();



            button.SelectedBackGradientColor =
                Style.getButtonSelectedBackGradientColor_Deselected();



            button.SelectedBackGradientMainColor =
                Style.getButtonSelectedBackGradientMainColor_Deselected();



            button.ForeColor = Style.getButtonForeColor_Deselected();

            button.FrameColor = Style.getButtonFrameColor_Deselected();

            button.FrameShadowColor =
                Style.getButtonFrameShadowColor_Deselected();

            button.AuswahlStatus = exControlsLib.Text3D.enAuswahlStatus.asSelected;
        }




        /// <summary>

        /// Hilfsmethode sich bestimmte Aussehen eines Navigationsbuttons, z.B. bei enable, ab

        /// </summary>

        /// <param name="button"></param>

        protected virtual void enableButton(Text3D button)
        {

            button.BackGradientColor =
                Style.getButtonSelectedBackGradientColor_Enabled();



            button.BackGradientMainColor =
                Style.getButtonSelectedBackGradientColor_Enabled();



            button.SelectedBackGradientColor =
                Style.getButtonSelectedBackGradientColor_Enabled();



            button.SelectedBackGradientMainColor =
                Style.getButtonSelectedBackGradientMainColor_Enabled();



            button.ForeColor = Style.getButtonForeColor_Enabled();

            button.FrameColor = Style.getButtonFrameColor_Enabled();

            button.FrameShadowColor = Style.getButtonFrameShadowColor_Enabled();

            // Pairs with disableButton, which resets the cursor to Default, so only reachable
            // buttons show the hand cursor.
            button.Cursor = System.Windows.Forms.Cursors.Hand;

            button.AuswahlStatus = exControlsLib.Text3D.enAuswahlStatus.asSelected;
        }





        /// <summary>

        /// Hilfsmethode sich bestimmte Aussehen eines Navigationsbuttons

        /// </summary>

        /// <param name="button"></param>

        protected virtual void disableButton(Text3D button)
        {

            button.BackGradientColor =

                Style.getButtonSelectedBackGradientColor_Disabled();



            button.BackGradientMainColor =

                Style.getButtonSelectedBackGradientColor_Disabled();



            button.SelectedBackGradientColor =

                Style.getButtonSelectedBackGradientColor_Disabled();



            button.SelectedBackGradientMainColor =

                Style.getButtonSelectedBackGradientMainColor_Disabled();



            button.ForeColor = Style.getButtonForeColor_Disabled();

            button.FrameColor = Style.getButtonFrameColor_Disabled();

            button.FrameShadowColor =

                Style.getButtonFrameShadowColor_Disabled();

            // Does not change Enabled itself; checkButtonStates sets Enabled to false right after
            // calling this.
            button.Cursor = System.Windows.Forms.Cursors.Default;

        }



        /// <summary>

        /// Methode löscht die Navigation.

        /// </summary>

        private void clearNavigation()
        {

            // Runs backwards so that removing a control does not shift the controls not yet
            // visited.
            for (int i = this.centerPanel.ClientArea.Controls.Count - 1; i >= 0; i--)
            {

                // Only labels, Text3D buttons and UltraPanel spacers are removed; any other
                // control type in the client area stays.
                if (this.centerPanel.ClientArea.Controls[i] is UltraLabel)
                {

                    this.centerPanel.ClientArea.Controls.Remove(

                        this.centerPanel.ClientArea.Controls[i]);

                }

                else if (this.centerPanel.ClientArea.Controls[i] is Text3D)
                {

                    this.centerPanel.ClientArea.Controls.Remove(

                        this.centerPanel.ClientArea.Controls[i]);

                }

                else if (this.centerPanel.ClientArea.Controls[i] is UltraPanel)
                {

                    this.centerPanel.ClientArea.Controls.Remove(

                        this.centerPanel.ClientArea.Controls[i]);

                }
            }
        }



        /// <summary>

        /// Methode prüft die Knöpfe auf ihren Zustand.

        /// </summary>

        protected virtual void checkButtonStates()
        {
            // Only Text3D controls in centerPanel are handled, and these are the navigation
            // buttons; the info button lives in Panel2 and is not touched.
            for (int i =

                this.centerPanel.ClientArea.Controls.Count - 1; i >= 0; i--)
            {
                if (this.centerPanel.ClientArea.Controls[i] is Text3D)

                {
                    Text3D button =

                        (Text3D)this.centerPanel.ClientArea.Controls[i];
                    // Example with validIndex 2 and selectedIndex 1: buttons tagged 0, 1 and 2 are
                    // enabled and 3 or higher are disabled; 1 is selected and 0 and 2 are
                    // deselected.
                    if (Int32.Parse(

                            this.centerPanel.ClientArea.Controls[i].Tag.ToString()) >
                        this.validIndex)
                    {

                        this.disableButton(button);

                        button.Enabled = false;

                    }
                    else
                    {
                        button.Enabled = true;



                        this.enableButton(button);



                        // When selectedIndex is greater than validIndex, the matching button is
                        // disabled above, so no button looks selected.
                        if (Int32.Parse(

                                this.centerPanel.ClientArea.Controls[i].Tag.ToString()) ==

                            this.selectedIndex)
                        {

                            this.selectButton(button);

                        }
                        else
                        {

                            this.deSelectButton(button);

                        }
                    }

                }
            }
        }



        #region Event Handler



        /// <summary>

        /// (Eventhandler) ist getriggert, wenn sich der gültige Index des Controls ändert.

        /// </summary>

        /// <param name="index"></param>

        /// <param name="validationResult"></param>

        private void control_validIndexChanged(int index,

                                               ValidationErgebnis validationResult)
        {

            // Any index is accepted as given, including smaller ones, which disable buttons that
            // were enabled before.
            this.validIndex = index;

            this.checkButtonStates();

        }



        #endregion Event Handler



        #region Logo

        private void ultraPictureBox1_Click(object sender, EventArgs e)
        {
            // Opens the navigation logo link from the application settings through
            // ExternProzessStarter.
            Common_UI.Util.ExternProzessStarter.openLink(Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getNavLogoLink());
        }




        #endregion Logo

    }
}
