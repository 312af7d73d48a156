/*
 * Shows two tabs that host the same address-and-bank-data control, filled from the one Kunde
 * object: the first for the prospect (VIPA.INTERESSENT) and the second for the partner
 * (VIPA.PARTNER). The constructor loads the controls only when an application context exists. The
 * OK handler saves through the same controls and uses the same Kunde.Verheiratet check for the
 * partner that the constructor used when loading it. Cancel closes without saving, so the controls
 * are the only place where edits are held until OK.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using Common_Base.Application;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Captures address and bank data for the prospect on the first tab and, for a married
    /// customer, the partner on the second.
    /// </summary>
    public class ErfassungAdressdatenKunde: UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private UltraTabControl ultraTabControl1;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl ultraTabPageControl1;
        private UltraTabPageControl ultraTabPageControl2;
        private AdressdatenUndBankdaten adressdatenUndBankdaten1;
        private AdressdatenUndBankdaten adressdatenUndBankdaten2;

        public ErfassungAdressdatenKunde()
        {
            InitializeComponent();

            // The partner tab stays hidden when there is no application context or the customer is
            // not married.
            ultraTabControl1.Tabs[1].Visible = false;
            setVisualStyle();
            this.registerKeyEventHandler(this);

            // Without an application context, neither control receives data.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.adressdatenUndBankdaten1.setData(Kunde, VIPA.INTERESSENT);

                if (Kunde.Verheiratet)
                {
                    this.ultraTabControl1.Tabs[1].Visible = true;
                    this.adressdatenUndBankdaten2.setData(Kunde, VIPA.PARTNER);
                }
            }

            // Always opens on the prospect tab, whether or not the partner tab was made visible.
            this.ultraTabControl1.Tabs[0].Selected = true;
        }
   
        


        private void btnOk_Click(object sender, EventArgs e)
        {
            // The prospect control is saved on every OK, with no marital-status condition.
            this.adressdatenUndBankdaten1.saveData();
            // Partner data is saved only for a married customer, matching the condition that
            // showed the partner tab.
            if (Kunde.Verheiratet)
                this.adressdatenUndBankdaten2.saveData();

            // DialogResult is set before Close so that the caller of ShowDialog sees OK only after
            // saveData has run.
            this.DialogResult = DialogResult.OK;
            this.Close(); 
        }


        /// <summary>
        /// Closes without calling saveData, so edits in either control are not written back.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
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
        /// The tabs are added in the order prospect, then partner, so the constructor's Tabs[0] and
        /// Tabs[1] refer to them in that order. Reordering the AddRange array would swap which tab
        /// is hidden and which is selected.
        /// </summary>
        private void InitializeComponent()
        {
            UltraTab ultraTab1 = new UltraTab();
            UltraTab ultraTab2 = new UltraTab();
            this.ultraTabPageControl1 = new UltraTabPageControl();
            this.adressdatenUndBankdaten1 = new AdressdatenUndBankdaten();
            this.ultraTabPageControl2 = new UltraTabPageControl();
            this.adressdatenUndBankdaten2 = new AdressdatenUndBankdaten();
            this.ultraTabControl1 = new UltraTabControl();
            this.ultraTabSharedControlsPage1 = new UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(675, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(181, 13);
            this.lblTitel.Text = "Adressdaten und Kontoinformationen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(355, 554);
            this.btnAbbrechen.TabIndex = 23;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(235, 554);
            this.btnOk.TabIndex = 22;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.adressdatenUndBankdaten1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(641, 476);
            // 
            // adressdatenUndBankdaten1
            // 
            this.adressdatenUndBankdaten1.Location = new System.Drawing.Point(2, 3);
            this.adressdatenUndBankdaten1.Name = "adressdatenUndBankdaten1";
            this.adressdatenUndBankdaten1.Size = new System.Drawing.Size(638, 470);
            this.adressdatenUndBankdaten1.TabIndex = 0;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.adressdatenUndBankdaten2);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(641, 476);
            // 
            // adressdatenUndBankdaten2
            // 
            this.adressdatenUndBankdaten2.Location = new System.Drawing.Point(2, 3);
            this.adressdatenUndBankdaten2.Name = "adressdatenUndBankdaten2";
            this.adressdatenUndBankdaten2.Size = new System.Drawing.Size(638, 473);
            this.adressdatenUndBankdaten2.TabIndex = 0;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(14, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(645, 502);
            this.ultraTabControl1.TabIndex = 24;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Interessent";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Partner";
            this.ultraTabControl1.Tabs.AddRange(new UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabControl1.Tag = "";
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(641, 476);
            // 
            // ErfassungAdressdatenKunde
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(675, 586);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "ErfassungAdressdatenKunde";
            this.Text = "ErfassungAdressdatenKunde";
            this.Titel = "Adressdaten und Kontoinformationen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    
    }
}
