/*
 * Shows a closing screen once the licence term is over: it reuses the inherited splash layout and
 * adds a red message box and a close button, and closing it stops the whole application. The
 * constructor builds the controls first and then fills them, because initLizenzExpiredScreen
 * writes into controls that InitializeComponent creates. The message comes from a format template
 * in the application settings and names the day after the stored licence end date.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Util;
using Common_UI.Util;
using Infragistics.Win.Misc;
using Common = Common_Base;
using System.ComponentModel;

namespace Common_UI.ApplicationFrames
{
    public class LizenzExpiredScreen : SplashScreen
    {
        private System.ComponentModel.IContainer components;
        public Infragistics.Win.Misc.UltraPanel panel1;
        protected System.Windows.Forms.RichTextBox richTextLaufzeitbegrenzung;
        protected Infragistics.Win.Misc.UltraButton btnClose;

        #region Windows Form Designer generated code

        public LizenzExpiredScreen()
        {
            InitializeComponent();
            initLizenzExpiredScreen();
        }

        protected virtual void initLizenzExpiredScreen()
        {
            // Returns before any resource or settings lookup when shown in the designer or without
            // an application context, so the placeholder texts from InitializeComponent remain.
            if (DesignMode || AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // Icon
            Icon = new Icon(ResourceHelper.getResourceStream("toolicon.ico"));

            btnClose.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
            BackgroundImage = ResourceHelper.getResourceImage("Software_Splash-Screen-1_FachlichGeprüft.png");
            
            lblRechnerNameVersion.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
            // The template arguments are {0} the application name, {1} a line break and {2} the
            // day after the licence end, so an end date of the 14th shows the 15th; an index above
            // 2 in the template throws FormatException.
            String lizenzinfo = String.Format(ConfigManager.getInstance().getApplicationSettings().getInfoLaufzeitende(), 
                                              ConfigManager.getInstance().getApplicationSettings().getApplicationName(), 
                                              Environment.NewLine,
                                              ConfigManager.getInstance().getApplicationSettings().getLizenzLaufzeitEnde()
                                                           .addDays(1).toShortDateString());
            richTextLaufzeitbegrenzung.Text = lizenzinfo;
        }

        protected virtual void btnClose_Click(object sender, EventArgs e)
        {
            Close();
            // Close alone would only dismiss this form; Exit also ends the message loops, so the
            // application terminates.
            System.Windows.Forms.Application.Exit();
        }

        private void richTextLaufzeitbegrenzung_LinkClicked(object sender, LinkClickedEventArgs e)
        {
            ExternProzessStarter.openLink(e.LinkText);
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
            Infragistics.Win.Appearance ultraAppearance1 = new Infragistics.Win.Appearance();
            this.btnClose = new Infragistics.Win.Misc.UltraButton();
            this.richTextLaufzeitbegrenzung = new System.Windows.Forms.RichTextBox();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblRechnerNameVersion
            // 
            this.lblRechnerNameVersion.Location = new System.Drawing.Point(9, 199);
            // 
            // lblEntwickeltVom
            // 
            this.lblEntwickeltVom.Location = new System.Drawing.Point(12, 234);
            // 
            // btnLink
            // 
            this.btnLink.Location = new System.Drawing.Point(8, 248);
            this.btnLink.ShowOutline = false;
            this.btnLink.Size = new System.Drawing.Size(223, 21);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            ultraAppearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnClose.Appearance = ultraAppearance1;
            this.btnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnClose.Location = new System.Drawing.Point(236, 476);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(109, 25);
            this.btnClose.TabIndex = 7;
            this.btnClose.Text = "Beenden";
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // richTextLaufzeitbegrenzung
            // 
            this.richTextLaufzeitbegrenzung.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.richTextLaufzeitbegrenzung.BackColor = System.Drawing.Color.White;
            this.richTextLaufzeitbegrenzung.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextLaufzeitbegrenzung.ForeColor = System.Drawing.Color.DarkRed;
            this.richTextLaufzeitbegrenzung.Location = new System.Drawing.Point(12, 286);
            this.richTextLaufzeitbegrenzung.Name = "richTextLaufzeitbegrenzung";
            this.richTextLaufzeitbegrenzung.Size = new System.Drawing.Size(453, 184);
            this.richTextLaufzeitbegrenzung.TabIndex = 8;
            this.richTextLaufzeitbegrenzung.Text = "Diese Version des XXX-Rechners blablabla";
            this.richTextLaufzeitbegrenzung.LinkClicked += new System.Windows.Forms.LinkClickedEventHandler(this.richTextLaufzeitbegrenzung_LinkClicked);
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = System.Drawing.Color.Black;
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.ForeColor = System.Drawing.Color.Black;
            this.panel1.Location = new System.Drawing.Point(0, 508);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(569, 1);
            this.panel1.TabIndex = 9;
            // 
            // LizenzExpiredScreen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(569, 509);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.richTextLaufzeitbegrenzung);
            this.Name = "LizenzExpiredScreen";
            this.Text = "LizenzExpiredScreen";
            this.Controls.SetChildIndex(this.btnLink, 0);
            this.Controls.SetChildIndex(this.richTextLaufzeitbegrenzung, 0);
            this.Controls.SetChildIndex(this.lblEntwickeltVom, 0);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.Controls.SetChildIndex(this.lblRechnerNameVersion, 0);
            this.Controls.SetChildIndex(this.btnClose, 0);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
