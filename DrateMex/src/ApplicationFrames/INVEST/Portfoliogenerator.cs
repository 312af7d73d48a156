/*
 * Shows a web page inside a fixed 800 by 600 browser without scroll bars. The dialog's only
 * visible button, "Schließen", closes it with Cancel.
 */
using EvnoTo.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.ApplicationFrames.INVEST
{
    public class Portfoliogenerator : UIDetailmasken
    {
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.WebBrowser webBrowser1;

        public Portfoliogenerator(String url)
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            setVisualStyle();
            // new Uri throws for a null or relative string, so callers must pass an absolute
            // address; setting Url starts the page load.
            webBrowser1.Url = new Uri(url);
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
            this.webBrowser1 = new System.Windows.Forms.WebBrowser();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(813, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(90, 13);
            this.lblTitel.Text = "Portfoliogenerator";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(409, 652);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(336, 652);
            this.btnOk.Text = "Schließen";
            // 
            // webBrowser1
            // 
            this.webBrowser1.Location = new System.Drawing.Point(3, 38);
            this.webBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
            this.webBrowser1.Name = "webBrowser1";
            this.webBrowser1.ScrollBarsEnabled = false;
            this.webBrowser1.Size = new System.Drawing.Size(800, 600);
            this.webBrowser1.TabIndex = 32;
            // 
            // Portfoliogenerator
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.CancelButton = this.btnOk;
            this.ClientSize = new System.Drawing.Size(813, 689);
            this.Controls.Add(this.webBrowser1);
            this.Name = "Portfoliogenerator";
            this.Text = "Anlegertyp bestimmen";
            this.Titel = "Portfoliogenerator";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.webBrowser1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
