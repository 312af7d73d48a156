namespace DrateMex.BIO.ApplicationControls
{
    partial class Absicherungsluecke
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab7 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab8 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab9 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.pbBeruflichesRisikoBuEu1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pyramideAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.PyramideAbsicherung();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.tabelleAbsicherungsluecke1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.TabelleAbsicherungsluecke();
            this.utabSKV = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox6 = new Infragistics.Win.Misc.UltraGroupBox();
            this.schwereKrankheitenAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.SchwereKrankheitenAbsicherung();
            this.utabUnfall = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox7 = new Infragistics.Win.Misc.UltraGroupBox();
            this.unfallAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.UnfallAbsicherung();
            this.utabBUEU = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.buAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.Arbeitskraftabsicherung();
            this.utabPflegefall = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pflegefallAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.PflegefallAbsicherung();
            this.utabKrankengeldAbsicherung = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.krankentagegeldAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.KrankentagegeldAbsicherung();
            this.utabTodesfall = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.todesfallAbsicherung1 = new DrateMex.BIO.CustomControls.AbsicherungslueckeControls.TodesfallAbsicherung();
            this.utabUeberblick = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.utabCtrlAuswertung = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabSharedControlsPage3 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pbBeruflichesRisikoBuEu1.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.utabSKV.SuspendLayout();
            this.groupBox6.SuspendLayout();
            this.utabUnfall.SuspendLayout();
            this.groupBox7.SuspendLayout();
            this.utabBUEU.SuspendLayout();
            this.utabPflegefall.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.utabKrankengeldAbsicherung.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.utabTodesfall.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.utabUeberblick.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pbBeruflichesRisikoBuEu1
            // 
            this.pbBeruflichesRisikoBuEu1.Controls.Add(this.pyramideAbsicherung1);
            this.pbBeruflichesRisikoBuEu1.Location = new System.Drawing.Point(2, 24);
            this.pbBeruflichesRisikoBuEu1.Name = "pbBeruflichesRisikoBuEu1";
            this.pbBeruflichesRisikoBuEu1.Size = new System.Drawing.Size(790, 493);
            // 
            // pyramideAbsicherung1
            // 
            this.pyramideAbsicherung1.CaptionText = "Absicherungsbedarf unter Berücksichtigung Ihrer Absicherungswünsche und bestehend" +
                "er Absicherung:";
            this.pyramideAbsicherung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pyramideAbsicherung1.Location = new System.Drawing.Point(0, 0);
            this.pyramideAbsicherung1.Name = "pyramideAbsicherung1";
            this.pyramideAbsicherung1.Size = new System.Drawing.Size(790, 493);
            this.pyramideAbsicherung1.TabIndex = 0;
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.tabelleAbsicherungsluecke1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(790, 493);
            // 
            // tabelleAbsicherungsluecke1
            // 
            this.tabelleAbsicherungsluecke1.BackColor = System.Drawing.SystemColors.Control;
            this.tabelleAbsicherungsluecke1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabelleAbsicherungsluecke1.Location = new System.Drawing.Point(0, 0);
            this.tabelleAbsicherungsluecke1.Name = "tabelleAbsicherungsluecke1";
            this.tabelleAbsicherungsluecke1.Size = new System.Drawing.Size(790, 493);
            this.tabelleAbsicherungsluecke1.TabIndex = 1;
            // 
            // utabSKV
            // 
            this.utabSKV.Controls.Add(this.groupBox6);
            this.utabSKV.Location = new System.Drawing.Point(-10000, -10000);
            this.utabSKV.Name = "utabSKV";
            this.utabSKV.Size = new System.Drawing.Size(800, 525);
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.schwereKrankheitenAbsicherung1);
            this.groupBox6.Location = new System.Drawing.Point(5, 5);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(791, 412);
            this.groupBox6.TabIndex = 1;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "Schwere Krankheiten Vorsorge mit Nordstern Leben";
            // 
            // schwereKrankheitenAbsicherung1
            // 
            this.schwereKrankheitenAbsicherung1.Location = new System.Drawing.Point(5, 20);
            this.schwereKrankheitenAbsicherung1.Name = "schwereKrankheitenAbsicherung1";
            this.schwereKrankheitenAbsicherung1.Size = new System.Drawing.Size(741, 383);
            this.schwereKrankheitenAbsicherung1.TabIndex = 0;
            // 
            // utabUnfall
            // 
            this.utabUnfall.Controls.Add(this.groupBox7);
            this.utabUnfall.Location = new System.Drawing.Point(-10000, -10000);
            this.utabUnfall.Name = "utabUnfall";
            this.utabUnfall.Size = new System.Drawing.Size(800, 525);
            // 
            // groupBox7
            // 
            this.groupBox7.Controls.Add(this.unfallAbsicherung1);
            this.groupBox7.Location = new System.Drawing.Point(5, 5);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new System.Drawing.Size(600, 458);
            this.groupBox7.TabIndex = 1;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "Unfall-Absicherung";
            // 
            // unfallAbsicherung1
            // 
            this.unfallAbsicherung1.Location = new System.Drawing.Point(5, 20);
            this.unfallAbsicherung1.Name = "unfallAbsicherung1";
            this.unfallAbsicherung1.Size = new System.Drawing.Size(564, 429);
            this.unfallAbsicherung1.TabIndex = 0;
            // 
            // utabBUEU
            // 
            this.utabBUEU.Controls.Add(this.buAbsicherung1);
            this.utabBUEU.Location = new System.Drawing.Point(-10000, -10000);
            this.utabBUEU.Name = "utabBUEU";
            this.utabBUEU.Size = new System.Drawing.Size(800, 525);
            // 
            // buAbsicherung1
            // 
            this.buAbsicherung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.buAbsicherung1.Location = new System.Drawing.Point(0, 0);
            this.buAbsicherung1.Name = "buAbsicherung1";
            this.buAbsicherung1.Size = new System.Drawing.Size(800, 525);
            this.buAbsicherung1.TabIndex = 0;
            // 
            // utabPflegefall
            // 
            this.utabPflegefall.Controls.Add(this.groupBox2);
            this.utabPflegefall.Location = new System.Drawing.Point(-10000, -10000);
            this.utabPflegefall.Name = "utabPflegefall";
            this.utabPflegefall.Size = new System.Drawing.Size(800, 525);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.pflegefallAbsicherung1);
            this.groupBox2.Location = new System.Drawing.Point(5, 5);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(788, 514);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Pflegefall-Absicherung";
            // 
            // pflegefallAbsicherung1
            // 
            this.pflegefallAbsicherung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pflegefallAbsicherung1.Location = new System.Drawing.Point(3, 16);
            this.pflegefallAbsicherung1.Name = "pflegefallAbsicherung1";
            this.pflegefallAbsicherung1.Size = new System.Drawing.Size(782, 495);
            this.pflegefallAbsicherung1.TabIndex = 0;
            // 
            // utabKrankengeldAbsicherung
            // 
            this.utabKrankengeldAbsicherung.Controls.Add(this.groupBox3);
            this.utabKrankengeldAbsicherung.Location = new System.Drawing.Point(-10000, -10000);
            this.utabKrankengeldAbsicherung.Name = "utabKrankengeldAbsicherung";
            this.utabKrankengeldAbsicherung.Size = new System.Drawing.Size(800, 525);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.krankentagegeldAbsicherung1);
            this.groupBox3.Location = new System.Drawing.Point(5, 5);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(701, 462);
            this.groupBox3.TabIndex = 2;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Krankengeld-Absicherung";
            // 
            // krankentagegeldAbsicherung1
            // 
            this.krankentagegeldAbsicherung1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.krankentagegeldAbsicherung1.Location = new System.Drawing.Point(3, 16);
            this.krankentagegeldAbsicherung1.Name = "krankentagegeldAbsicherung1";
            this.krankentagegeldAbsicherung1.Size = new System.Drawing.Size(695, 443);
            this.krankentagegeldAbsicherung1.TabIndex = 0;
            // 
            // utabTodesfall
            // 
            this.utabTodesfall.Controls.Add(this.groupBox1);
            this.utabTodesfall.Location = new System.Drawing.Point(2, 24);
            this.utabTodesfall.Name = "utabTodesfall";
            this.utabTodesfall.Size = new System.Drawing.Size(800, 525);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.todesfallAbsicherung1);
            this.groupBox1.Location = new System.Drawing.Point(5, 5);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(791, 405);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Todesfall-Absicherung";
            // 
            // todesfallAbsicherung1
            // 
            this.todesfallAbsicherung1.Location = new System.Drawing.Point(5, 20);
            this.todesfallAbsicherung1.Name = "todesfallAbsicherung1";
            this.todesfallAbsicherung1.Size = new System.Drawing.Size(741, 377);
            this.todesfallAbsicherung1.TabIndex = 0;
            // 
            // utabUeberblick
            // 
            this.utabUeberblick.Controls.Add(this.utabCtrlAuswertung);
            this.utabUeberblick.Location = new System.Drawing.Point(-10000, -10000);
            this.utabUeberblick.Name = "utabUeberblick";
            this.utabUeberblick.Size = new System.Drawing.Size(800, 525);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabSharedControlsPage2);
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.Controls.Add(this.pbBeruflichesRisikoBuEu1);
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabSharedControlsPage3);
            this.utabCtrlAuswertung.Location = new System.Drawing.Point(3, 3);
            this.utabCtrlAuswertung.Name = "utabCtrlAuswertung";
            this.utabCtrlAuswertung.SharedControlsPage = this.ultraTabSharedControlsPage3;
            this.utabCtrlAuswertung.Size = new System.Drawing.Size(794, 519);
            this.utabCtrlAuswertung.TabIndex = 4;
            ultraTab1.Key = "pyramide";
            ultraTab1.TabPage = this.pbBeruflichesRisikoBuEu1;
            ultraTab1.Text = "Pyramide";
            ultraTab2.Key = "tabelle";
            ultraTab2.TabPage = this.ultraTabPageControl1;
            ultraTab2.Text = "Detailübersicht";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage2
            // 
            this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(775, 532);
            // 
            // ultraTabSharedControlsPage3
            // 
            this.ultraTabSharedControlsPage3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage3.Name = "ultraTabSharedControlsPage3";
            this.ultraTabSharedControlsPage3.Size = new System.Drawing.Size(790, 493);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabSKV);
            this.ultraTabControl1.Controls.Add(this.utabUnfall);
            this.ultraTabControl1.Controls.Add(this.utabBUEU);
            this.ultraTabControl1.Controls.Add(this.utabPflegefall);
            this.ultraTabControl1.Controls.Add(this.utabKrankengeldAbsicherung);
            this.ultraTabControl1.Controls.Add(this.utabTodesfall);
            this.ultraTabControl1.Controls.Add(this.utabUeberblick);
            this.ultraTabControl1.Location = new System.Drawing.Point(15, 15);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(804, 551);
            this.ultraTabControl1.TabIndex = 3;
            ultraTab3.Key = "utabSKV";
            ultraTab3.TabPage = this.utabSKV;
            ultraTab3.Text = "Schwere Krankheiten";
            ultraTab4.Key = "utabUnfall";
            ultraTab4.TabPage = this.utabUnfall;
            ultraTab4.Text = "Unfall";
            ultraTab5.Key = "utabBUEU";
            ultraTab5.TabPage = this.utabBUEU;
            ultraTab5.Text = "Arbeitskraftabsicherung";
            ultraTab6.Key = "utabPflegefall";
            ultraTab6.TabPage = this.utabPflegefall;
            ultraTab6.Text = "Pflege";
            ultraTab7.Key = "utabKrankengeldAbsicherung";
            ultraTab7.TabPage = this.utabKrankengeldAbsicherung;
            ultraTab7.Text = "Krankentagegeld";
            ultraTab8.Key = "utabRLS";
            ultraTab8.TabPage = this.utabTodesfall;
            ultraTab8.Text = "Tod";
            ultraTab9.Key = "utabUeberblick";
            ultraTab9.TabPage = this.utabUeberblick;
            ultraTab9.Text = "Überblick";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab6,
            ultraTab7,
            ultraTab8,
            ultraTab9});
            this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(800, 525);
            // 
            // Absicherungsluecke
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Absicherungsluecke";
            this.Size = new System.Drawing.Size(1699, 905);
            this.pbBeruflichesRisikoBuEu1.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.utabSKV.ResumeLayout(false);
            this.groupBox6.ResumeLayout(false);
            this.utabUnfall.ResumeLayout(false);
            this.groupBox7.ResumeLayout(false);
            this.utabBUEU.ResumeLayout(false);
            this.utabPflegefall.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.utabKrankengeldAbsicherung.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.utabTodesfall.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.utabUeberblick.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.TodesfallAbsicherung todesfallAbsicherung1;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.PflegefallAbsicherung pflegefallAbsicherung1;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.KrankentagegeldAbsicherung krankentagegeldAbsicherung1;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.Arbeitskraftabsicherung buAbsicherung1;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.SchwereKrankheitenAbsicherung schwereKrankheitenAbsicherung1;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.UnfallAbsicherung unfallAbsicherung1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Infragistics.Win.Misc.UltraGroupBox groupBox6;
        private Infragistics.Win.Misc.UltraGroupBox groupBox7;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.TabelleAbsicherungsluecke tabelleAbsicherungsluecke1;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabSKV;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabUnfall;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBUEU;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabPflegefall;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabKrankengeldAbsicherung;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTodesfall;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabUeberblick;
        public Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlAuswertung;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl pbBeruflichesRisikoBuEu1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage3;
        private DrateMex.BIO.CustomControls.AbsicherungslueckeControls.PyramideAbsicherung pyramideAbsicherung1;
    }
}
