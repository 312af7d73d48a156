/*
 * Adapts the shared Common_UI button navigation for this application. The constructor runs the
 * designer setup and hides the inherited picture box. createButton supplies each new navigation
 * button as a styled Text3D in disabled colours. The select, deselect, enable and disable
 * overrides first let the base class apply the state and then set the font from the visual style
 * held by ConfigManager, with the selected font used only for selection. The info button gets a
 * support label, loses the generic button_Click handler, and its own click opens a modal HTML info
 * box behind a wait cursor.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;
using Common_UI.Navigation;
using Common_Base.Config;
using exControlsLib;
using System.Drawing.Drawing2D;

namespace DrateMex.Navigation
{
    /// <summary>
    /// Navigation für TORRAREL
    /// </summary>
    public class ButtonNavigation : Common_UI.Navigation.ButtonNavigation
    {
        /// <summary>
        /// Container for designer components; Dispose releases it only when disposing and only if
        /// it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;

        // ========================================
        // Konstruktoren
        // ========================================

        public ButtonNavigation()
        {
            // Suspends and resumes layout on the inherited centerPanel and splitContainer1 and
            // sets AutoScaleMode to None, so control sizes are not rescaled.
            InitializeComponent();
            // The inherited picture box is not shown in this navigation.
            ultraPictureBox1.Visible = false;
        }
        
        /// <summary>
        /// Each call returns a new Text3D with its own Font instance, fixed at 177 by 29 pixels
        /// with 10 pixel padding; Location and TabIndex are the same for every button it returns.
        /// </summary>
        protected override Text3D createButton()
        {
            return new Text3D()
            {
                BackGradientColor = Style.getButtonSelectedBackGradientColor_Disabled(),
                BackGradientMainColor = Style.getButtonSelectedBackGradientMainColor_Disabled(),
                BackGradientMode = LinearGradientMode.Vertical,
                BackPathGradient = Text3D.eBackPathGradient.RectangleButton,
                BackStyle = Text3D.eBackStyle.LinearGradientColor,
                BrushType = Text3D.eBrushType.HatchBrush,
                EffectFill = Text3D.eEffectFill.None,
                Font = new Font("Microsoft Sans Serif", 11.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0))),
                ForeColor = Style.getButtonForeColor_Disabled(),
                FrameColor = Style.getButtonFrameColor_Disabled(),
                FrameDistance = Text3D.eFrameLineWidth.Pixel0,
                FrameGradientMode = LinearGradientMode.ForwardDiagonal,
                FrameShadowColor = Style.getButtonFrameShadowColor_Disabled(),
                FrameStyle = Text3D.eFrameStyle.Simple3D,
                GradientMode = LinearGradientMode.ForwardDiagonal,
                GradientShadowColor = System.Drawing.Color.IndianRed,
                HotModePictureStyle = Text3D.eHotModePictureStyle.Picture,
                InnerFrameWidth = Text3D.eFrameLineWidth.Pixel0,
                Location = new Point(3, 266),
                MainHatchBrush = HatchStyle.DiagonalCross,
                Mode3D = Text3D.eMode3D.Raised,
                OuterFrameWidth = Text3D.eFrameLineWidth.Pixel0,
                PictureAlignment = Text3D.eTextAlignment.MiddleCenter,
                ShadowColor = System.Drawing.Color.Transparent,
                Size = new Size(177, 29),
                StretchFactor = Text3D.eStretchFactor.Standard,
                TabIndex = 14,
                TabStop = false,
                Padding = new Padding(10)
            };
        }   

        protected override void selectButton(Text3D button)
        {
            // The font is assigned after the base call, so it replaces any font the base state
            // change may have set.
            base.selectButton(button);
            // The visual style is fetched again on every state change, so the font reflects the
            // configuration current at that moment.
            button.Font = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getFontButtonNavigation_Selected();
        }
        
        protected override void deSelectButton(Text3D button)
        {
            base.deSelectButton(button);
            // Deselecting returns to the regular navigation font, the same one enable and disable
            // use.
            button.Font = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getFontButtonNavigation();
        }

        protected override void enableButton(Text3D button)
        {
            base.enableButton(button);
            button.Font = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getFontButtonNavigation();
        }

        protected override void disableButton(Text3D button)
        {
            base.disableButton(button);
            // Enabled and disabled buttons get the same font, so any visual difference between
            // them comes from the base call.
            button.Font = Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getFontButtonNavigation();
        }

        // ========================================
        // Info-Button-Eventhandler
        // ========================================

        public override void createInfoButton()
        {
            // The base creates the info button first; the label and handler changes below act on
            // the instance that getInfoButton returns.
            base.createInfoButton();

            // The \n splits the label across two lines of the button.
            getInfoButton().Text = "Technischer und \nfachlicher Support";
            // Clicking the info button no longer runs button_Click; removing a handler that was
            // never attached has no effect.
            getInfoButton().Click -= new EventHandler(this.button_Click);
        }
        /// <summary>
        /// ShowDialog blocks until the info box is closed, so the wait cursor stays for the whole
        /// time the dialog is open.
        /// </summary>
        public override void createInfoButton_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor; //ganze Anwendung für die Hotline sperren

            // The finally block restores the default cursor even when creating or showing the
            // dialog throws.
            try
            {
                new HTMLInfoBox("InfoHotlineUndServicePerMail", "Technischer und fachlicher Support", string.Empty).ShowDialog();
            }
            finally
            {
                this.Cursor = Cursors.Default; //Form entsperren
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is false when called from a finalizer, and then managed components must
            // not be touched.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The base Dispose runs in both cases, so inherited resources are released as well.
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.centerPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ButtonNavigation
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "ButtonNavigation";
            this.centerPanel.ResumeLayout(false);
            this.centerPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
