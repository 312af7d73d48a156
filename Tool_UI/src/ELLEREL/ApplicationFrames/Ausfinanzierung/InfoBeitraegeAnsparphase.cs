/*
 * Shows the savings phase contributions of the customer's basis pension in a dialog that has only
 * a close button. The constructor builds the layout, applies the shared style and key handling,
 * and then configures the embedded contributions control. It then hands that control the basis
 * pension taken from the current scenario.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls.DetailAnalyseRentenprodukte;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Tool_Core.ELLEREL.Model.SzenarioDaten;

namespace Tool_UI.ELLEREL.ApplicationFrames.Ausfinanzierung
{
    public class InfoBeitraegeAnsparphase : UIDetailmasken
    {
        private IContainer components;
        /// <summary>
        /// Created in InitializeComponent and given its pension data only in the constructor, after
        /// the display flags are set.
        /// </summary>
        private BeitraegeAnsparphase beitraegeAnsparphaseELLEREL2;

        public InfoBeitraegeAnsparphase()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
            // These settings use the control that InitializeComponent creates, so they must follow
            // it. The false value lets the control show values other than yearly ones.
            beitraegeAnsparphaseELLEREL2.OnlyJahreswerte = false;            
            beitraegeAnsparphaseELLEREL2.LocationFoerderQuoteOriginal = true;	
            // The cast throws InvalidCastException unless the customer's scenario is a
            // ELLERELSzenario, so this dialog only works for this product line.
            beitraegeAnsparphaseELLEREL2.Versorgungsweg = ((ELLERELSzenario)Kunde.getSzenario()).getELLERELDaten().getBasisrenteELLEREL();
        }

        /// <summary>
        /// Cancel is hidden, so this close button is the dialog's only action.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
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

        /// <summary>
        /// Places the contributions control below the header and turns the inherited OK button into
        /// a close button. Each SetChildIndex call with 0 brings its control to the front, so the
        /// header and buttons end up drawn above the contributions control.
        /// </summary>
        private void InitializeComponent()
        {
            this.beitraegeAnsparphaseELLEREL2 = new Common_UI.CustomControls.DetailAnalyseRentenprodukte.BeitraegeAnsparphase();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(964, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(114, 13);
            this.lblTitel.Text = "Beiträge Ansparphase ";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(498, 488);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(450, 488);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // beitraegeAnsparphaseELLEREL2
            // 
            this.beitraegeAnsparphaseELLEREL2.Location = new System.Drawing.Point(15, 38);
            this.beitraegeAnsparphaseELLEREL2.Name = "beitraegeAnsparphaseELLEREL2";
            this.beitraegeAnsparphaseELLEREL2.Size = new System.Drawing.Size(802, 307);
            this.beitraegeAnsparphaseELLEREL2.TabIndex = 33;
            // 
            // InfoBeitraegeAnsparphase
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(964, 517);
            this.Controls.Add(this.beitraegeAnsparphaseELLEREL2);
            this.Name = "InfoBeitraegeAnsparphase";
            this.Text = "InfoBeitraegeAnsparphase";
            this.Titel = "Beiträge Ansparphase ";
            this.Controls.SetChildIndex(this.beitraegeAnsparphaseELLEREL2, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }
    }
}
