using System;

using Common_UI.Beraterdaten;

using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;

using Common_Base.Application;
using Common_Base.Config;

namespace Common_UI.ApplicationFrames
{
    partial class BeraterDaten
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// This method is required for Windows Forms designer support.
        /// Do not change the method contents inside the source code editor. The Forms designer might
        /// not be able to load this method if it was changed manually.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabAllgemein = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.eingabeRegisterstelle1 = new Common_UI.Beraterdaten.EingabeRegisterstelle();
            this.eingabeErlaubnisbehoerde1 = new Common_UI.Beraterdaten.EingabeErlaubnisbehoerde();
            this.eingabeBerufstaetiger1 = new Common_UI.Beraterdaten.EingabeBerufstaetiger();
            this.utabFirmenlogo = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.eingabeFirmenlogo = new Common_UI.Beraterdaten.EingabeFirmenlogo();
            this.utabStatus = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.eingabeVermittlerStatus = new Common_UI.Beraterdaten.EingabeVermittlerStatus();
            this.utabBeiteiligungen = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.EingabeBeteiligungen = new Common_UI.Beraterdaten.EingabeBeteiligungen();
            this.utabOmbudsleute = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.eingabeOmbudsLeute = new Common_UI.Beraterdaten.EingabeOmbudsLeute();
            this.utabControlBeraterdaten = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.utabAllgemein.SuspendLayout();
            this.utabFirmenlogo.SuspendLayout();
            this.utabStatus.SuspendLayout();
            this.utabBeiteiligungen.SuspendLayout();
            this.utabOmbudsleute.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabControlBeraterdaten)).BeginInit();
            this.utabControlBeraterdaten.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(1008, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(68, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Beraterdaten";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(503, 565);
            this.btnAbbrechen.TabIndex = 5;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(394, 565);
            this.btnOk.TabIndex = 4;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // utabAllgemein
            // 
            this.utabAllgemein.Controls.Add(this.eingabeRegisterstelle1);
            this.utabAllgemein.Controls.Add(this.eingabeErlaubnisbehoerde1);
            this.utabAllgemein.Controls.Add(this.eingabeBerufstaetiger1);
            this.utabAllgemein.Location = new System.Drawing.Point(1, 23);
            this.utabAllgemein.Name = "utabAllgemein";
            this.utabAllgemein.Size = new System.Drawing.Size(994, 493);
            // 
            // eingabeRegisterstelle1
            // 
            this.eingabeRegisterstelle1.Location = new System.Drawing.Point(455, 223);
            this.eingabeRegisterstelle1.Name = "eingabeRegisterstelle1";
            this.eingabeRegisterstelle1.Padding = new System.Windows.Forms.Padding(15, 0, 15, 20);
            this.eingabeRegisterstelle1.Registerstelle = null;
            this.eingabeRegisterstelle1.Size = new System.Drawing.Size(519, 298);
            this.eingabeRegisterstelle1.TabIndex = 3;
            // 
            // eingabeErlaubnisbehoerde1
            // 
            this.eingabeErlaubnisbehoerde1.Erlaubnisbehoerde = null;
            this.eingabeErlaubnisbehoerde1.Location = new System.Drawing.Point(453, 11);
            this.eingabeErlaubnisbehoerde1.Name = "eingabeErlaubnisbehoerde1";
            this.eingabeErlaubnisbehoerde1.Padding = new System.Windows.Forms.Padding(15, 0, 15, 0);
            this.eingabeErlaubnisbehoerde1.Size = new System.Drawing.Size(519, 176);
            this.eingabeErlaubnisbehoerde1.TabIndex = 2;
            // 
            // eingabeBerufstaetiger1
            // 
            this.eingabeBerufstaetiger1.Berufstaetiger = null;
            this.eingabeBerufstaetiger1.Location = new System.Drawing.Point(0, 0);
            this.eingabeBerufstaetiger1.Margin = new System.Windows.Forms.Padding(0);
            this.eingabeBerufstaetiger1.Name = "eingabeBerufstaetiger1";
            this.eingabeBerufstaetiger1.Padding = new System.Windows.Forms.Padding(15, 15, 15, 20);
            this.eingabeBerufstaetiger1.Size = new System.Drawing.Size(458, 506);
            this.eingabeBerufstaetiger1.TabIndex = 1;
            this.eingabeBerufstaetiger1.TextGroupBox = "Persönliche Daten";
            // 
            // utabFirmenlogo
            // 
            this.utabFirmenlogo.Controls.Add(this.eingabeFirmenlogo);
            this.utabFirmenlogo.Location = new System.Drawing.Point(-10000, -10000);
            this.utabFirmenlogo.Name = "utabFirmenlogo";
            this.utabFirmenlogo.Size = new System.Drawing.Size(994, 493);
            // 
            // eingabeFirmenlogo
            // 
            this.eingabeFirmenlogo.FilePathFirmenlogo = "";
            this.eingabeFirmenlogo.Location = new System.Drawing.Point(12, 15);
            this.eingabeFirmenlogo.Name = "eingabeFirmenlogo";
            this.eingabeFirmenlogo.Size = new System.Drawing.Size(756, 436);
            this.eingabeFirmenlogo.TabIndex = 0;
            // 
            // utabStatus
            // 
            this.utabStatus.Controls.Add(this.eingabeVermittlerStatus);
            this.utabStatus.Location = new System.Drawing.Point(-10000, -10000);
            this.utabStatus.Name = "utabStatus";
            this.utabStatus.Size = new System.Drawing.Size(994, 493);
            // 
            // eingabeVermittlerStatus
            // 
            this.eingabeVermittlerStatus.BeraterStatus = null;
            this.eingabeVermittlerStatus.Location = new System.Drawing.Point(0, 0);
            this.eingabeVermittlerStatus.Name = "eingabeVermittlerStatus";
            this.eingabeVermittlerStatus.Padding = new System.Windows.Forms.Padding(15, 15, 15, 15);
            this.eingabeVermittlerStatus.Size = new System.Drawing.Size(980, 459);
            this.eingabeVermittlerStatus.TabIndex = 0;
            // 
            // utabBeiteiligungen
            // 
            this.utabBeiteiligungen.Controls.Add(this.EingabeBeteiligungen);
            this.utabBeiteiligungen.Location = new System.Drawing.Point(-10000, -10000);
            this.utabBeiteiligungen.Name = "utabBeiteiligungen";
            this.utabBeiteiligungen.Size = new System.Drawing.Size(994, 493);
            // 
            // EingabeBeteiligungen
            // 
            this.EingabeBeteiligungen.Beteiligungen = null;
            this.EingabeBeteiligungen.Location = new System.Drawing.Point(0, 0);
            this.EingabeBeteiligungen.Name = "EingabeBeteiligungen";
            this.EingabeBeteiligungen.Size = new System.Drawing.Size(771, 464);
            this.EingabeBeteiligungen.TabIndex = 0;
            // 
            // utabOmbudsleute
            // 
            this.utabOmbudsleute.Controls.Add(this.eingabeOmbudsLeute);
            this.utabOmbudsleute.Location = new System.Drawing.Point(-10000, -10000);
            this.utabOmbudsleute.Name = "utabOmbudsleute";
            this.utabOmbudsleute.Size = new System.Drawing.Size(994, 493);
            // 
            // eingabeOmbudsLeute
            // 
            this.eingabeOmbudsLeute.BackColor = System.Drawing.Color.Transparent;
            this.eingabeOmbudsLeute.Location = new System.Drawing.Point(0, 0);
            this.eingabeOmbudsLeute.Name = "eingabeOmbudsLeute";
            this.eingabeOmbudsLeute.Ombudsleute = null;
            this.eingabeOmbudsLeute.Size = new System.Drawing.Size(948, 447);
            this.eingabeOmbudsLeute.TabIndex = 0;
            this.eingabeOmbudsLeute.Tag = "transparent";
            // 
            // utabControlBeraterdaten
            // 
            this.utabControlBeraterdaten.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabControlBeraterdaten.Controls.Add(this.utabAllgemein);
            this.utabControlBeraterdaten.Controls.Add(this.utabFirmenlogo);
            this.utabControlBeraterdaten.Controls.Add(this.utabStatus);
            this.utabControlBeraterdaten.Controls.Add(this.utabBeiteiligungen);
            this.utabControlBeraterdaten.Controls.Add(this.utabOmbudsleute);
            this.utabControlBeraterdaten.Location = new System.Drawing.Point(6, 38);
            this.utabControlBeraterdaten.Name = "utabControlBeraterdaten";
            this.utabControlBeraterdaten.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabControlBeraterdaten.Size = new System.Drawing.Size(998, 519);
            this.utabControlBeraterdaten.TabIndex = 6;
            ultraTab3.Key = "utabAllgemein";
            ultraTab3.TabPage = this.utabAllgemein;
            ultraTab3.Text = "Allgemein";
            ultraTab4.Key = "utabFirmenlogo";
            ultraTab4.TabPage = this.utabFirmenlogo;
            ultraTab4.Text = "Firmenlogo";
            ultraTab5.Key = "utabStatus";
            ultraTab5.TabPage = this.utabStatus;
            ultraTab5.Text = "Status";
            ultraTab2.Key = "utabBeiteiligungen";
            ultraTab2.TabPage = this.utabBeiteiligungen;
            ultraTab2.Text = "Beteiligungen";
            ultraTab1.Key = "utabOmbudsleute";
            ultraTab1.TabPage = this.utabOmbudsleute;
            ultraTab1.Text = "Ombudsleute";
            this.utabControlBeraterdaten.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab2,
            ultraTab1});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(994, 493);
            // 
            // BeraterDaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(1008, 598);
            this.Controls.Add(this.utabControlBeraterdaten);
            this.Name = "BeraterDaten";
            this.Text = "Beraterdaten";
            this.Titel = "Beraterdaten";
            this.Load += new System.EventHandler(this.BeraterDaten_Load);
            this.Controls.SetChildIndex(this.utabControlBeraterdaten, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.utabAllgemein.ResumeLayout(false);
            this.utabFirmenlogo.ResumeLayout(false);
            this.utabStatus.ResumeLayout(false);
            this.utabBeiteiligungen.ResumeLayout(false);
            this.utabOmbudsleute.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabControlBeraterdaten)).EndInit();
            this.utabControlBeraterdaten.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        public EingabeFirmenlogo eingabeFirmenlogo;
        public EingabeBerufstaetiger eingabeBerufstaetiger1;
        public EingabeRegisterstelle eingabeRegisterstelle1;
        public EingabeErlaubnisbehoerde eingabeErlaubnisbehoerde1;
        public EingabeBeteiligungen EingabeBeteiligungen;
        public EingabeOmbudsLeute eingabeOmbudsLeute;
        public Infragistics.Win.UltraWinTabControl.UltraTabControl utabControlBeraterdaten;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAllgemein;
        public Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabFirmenlogo;
        public Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabStatus;
        public EingabeVermittlerStatus eingabeVermittlerStatus;
        public Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBeiteiligungen;
        public Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabOmbudsleute;
    }
}
