/*
 * Builds a fixed-size splash form. The constructor first creates and lays out the designer
 * controls, then sets the image, application name, credit text and icon from resources and
 * configuration when an application context exists. Clicking the link button passes the address to
 * an external opener.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Util;
using Common_UI.Util;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common = Common_Base;
using System.ComponentModel;
using Common_Base_Calc;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Borderless, topmost start screen. Subclasses reuse its labels and link button and only move
    /// them or add controls.
    /// </summary>
    public class SplashScreen : Form
    {
        private System.ComponentModel.IContainer components;
        protected Infragistics.Win.Misc.UltraLabel lblRechnerNameVersion;
        protected Infragistics.Win.Misc.UltraLabel lblEntwickeltVom;
        /// <summary>
        /// Public, unlike the labels, so code outside the subclasses can also reach it.
        /// </summary>
        public Infragistics.Win.Misc.UltraButton btnLink;

        #region Windows Form Designer generated code

        public SplashScreen()
        {
            // Must run before initSplashScreen, because that method writes to the label and button
            // fields created here, which are null until then.
            InitializeComponent();
            initSplashScreen();
        }

        /// <summary>
        /// Virtual and called from the constructor, so an override runs before the body of a
        /// subclass constructor.
        /// </summary>
        protected virtual void initSplashScreen()
        {
            // Without an application context, resources and config are not read and the designer
            // texts stay.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            BackgroundImage = ResourceHelper.getResourceImage("Software_Splash-Screen-2_FachlichGeprüft.png");

            // Replaces the designer placeholder with the configured application name; the label is
            // AutoSize, so a long name widens it.
            lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
            lblEntwickeltVom.Text = "Software fachlich geprüft von der Beispiel-Prüfstelle";
            btnLink.Text = "http://www.pruefstelle.example";
            Icon = new Icon(ResourceHelper.getResourceStream("toolicon.ico"));
        }

        /// <summary>
        /// Opens the same address shown on the button, so change both together.
        /// </summary>
        protected virtual void btnLink_Click(object sender, EventArgs e) {
            ExternProzessStarter.openLink("http://www.pruefstelle.example");
        }

        protected override void Dispose(bool disposing)
        {
            // Nothing in this class assigns components, so this null check keeps Dispose from
            // throwing.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The form is 569x422 with no border, and the three controls stack near its bottom-left at
        /// y 312, 341 and 361.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblRechnerNameVersion = new Infragistics.Win.Misc.UltraLabel();
            this.lblEntwickeltVom = new Infragistics.Win.Misc.UltraLabel();
            this.btnLink = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // lblRechnerNameVersion
            // 
            this.lblRechnerNameVersion.AutoSize = true;
            this.lblRechnerNameVersion.Font = new System.Drawing.Font("Verdana", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblRechnerNameVersion.Location = new System.Drawing.Point(9, 312);
            this.lblRechnerNameVersion.Name = "lblRechnerNameVersion";
            this.lblRechnerNameVersion.Size = new System.Drawing.Size(245, 33);
            this.lblRechnerNameVersion.TabIndex = 2;
            this.lblRechnerNameVersion.Text = "XXX-Rechner 200X";
            // 
            // lblEntwickeltVom
            // 
            this.lblEntwickeltVom.AutoSize = true;
            this.lblEntwickeltVom.Location = new System.Drawing.Point(12, 341);
            this.lblEntwickeltVom.Name = "lblEntwickeltVom";
            this.lblEntwickeltVom.Size = new System.Drawing.Size(354, 14);
            this.lblEntwickeltVom.TabIndex = 4;
            this.lblEntwickeltVom.Text = "Software fachlich geprüft von der Beispiel-Prüfstelle";
            // 
            // btnLink
            // 
            this.btnLink.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLink.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnLink.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnLink.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(192)))));
            this.btnLink.Location = new System.Drawing.Point(9, 361);
            this.btnLink.Name = "btnLink";
            this.btnLink.ShowFocusRect = false;
            this.btnLink.Size = new System.Drawing.Size(99, 21);
            this.btnLink.TabIndex = 6;
            this.btnLink.Text = "http://www.pruefstelle.example";
            this.btnLink.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.btnLink.Click += new System.EventHandler(this.btnLink_Click);
            // 
            // SplashScreen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ClientSize = new System.Drawing.Size(569, 422);
            this.Controls.Add(this.btnLink);
            this.Controls.Add(this.lblEntwickeltVom);
            this.Controls.Add(this.lblRechnerNameVersion);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "SplashScreen";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "SplashScreen";
            this.TopMost = true;
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
