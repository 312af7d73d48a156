/*
 * Shows the licence information splash for about five seconds and then closes itself with
 * DialogResult.OK. The constructor creates the label and fills the inherited texts from the
 * application settings. OnShown then paints the screen, blocks the UI thread for the wait and
 * closes the form. closeForm lets other code in the assembly close the screen directly.
 */
using System;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Util;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common = Common_Base;
using System.ComponentModel;

namespace Common_UI.ApplicationFrames
{
    public class LizenzInfoScreen : SplashScreen
    {
        private System.ComponentModel.IContainer components;
        public Infragistics.Win.Misc.UltraLabel richTextLaufzeitbegrenzung;

        #region Windows Form Designer generated code

        public LizenzInfoScreen()
        {
            InitializeComponent();
            initLizenzInfoScreen();
        }

        protected virtual void initLizenzInfoScreen()
        {
            if (DesignMode || AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // A settings flag decides whether the product version is appended to the application
            // name, separated by a space.
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isSupressVersionInLizenzInfoScreen())
            {
                lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
            }
            else
            {
                lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName() + " " + VersionUtilJN.getApplicationProduktversion();
            }

            lblEntwickeltVom.Text = "Software fachlich geprüft von der Beispiel-Prüfstelle";
            btnLink.Text = "http://www.pruefstelle.example";
            // The template arguments are {0} the application name and {1} the licence end date
            // itself, not the following day as on the expired screen.
            richTextLaufzeitbegrenzung.Text = String.Format(ConfigManager.getInstance().getApplicationSettings().getInfoLaufzeitOK(),
                                                             ConfigManager.getInstance().getApplicationSettings().getApplicationName(),
                                                             ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde().toShortDateString());
        }

        internal void closeForm()
        {
            Close();
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);

            if (DesignMode || AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Pumps pending paint messages so the screen is visible before Thread.Sleep blocks the
            // UI thread; during the five seconds the form cannot respond.
            System.Windows.Forms.Application.DoEvents();
            Thread.Sleep(5000);
            // Handles messages queued during the wait before the result is set and the form
            // closes.
            System.Windows.Forms.Application.DoEvents();
            // Callers using ShowDialog receive OK after the timed display.
            DialogResult = DialogResult.OK;
            Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.richTextLaufzeitbegrenzung = new Infragistics.Win.Misc.UltraLabel();
            this.SuspendLayout();
            // 
            // btnLink
            // 
            this.btnLink.ShowOutline = false;
            this.btnLink.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // richTextLaufzeitbegrenzung
            // 
            this.richTextLaufzeitbegrenzung.AutoSize = true;
            this.richTextLaufzeitbegrenzung.Location = new System.Drawing.Point(12, 398);
            this.richTextLaufzeitbegrenzung.Name = "richTextLaufzeitbegrenzung";
            this.richTextLaufzeitbegrenzung.Size = new System.Drawing.Size(186, 14);
            this.richTextLaufzeitbegrenzung.TabIndex = 6;
            this.richTextLaufzeitbegrenzung.Text = "Diese Version ist lauffähig bis zum...";
            // 
            // LizenzInfoScreen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(569, 422);
            this.Controls.Add(this.richTextLaufzeitbegrenzung);
            this.Name = "LizenzInfoScreen";
            this.Text = "LizenzInfoScreen";
            this.Controls.SetChildIndex(this.btnLink, 0);
            this.Controls.SetChildIndex(this.richTextLaufzeitbegrenzung, 0);
            this.Controls.SetChildIndex(this.lblRechnerNameVersion, 0);
            this.Controls.SetChildIndex(this.lblEntwickeltVom, 0);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
