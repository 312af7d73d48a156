namespace Common_UI.ApplicationFrames
{
    partial class VoreinstellungenNeuKunden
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
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab UtabAllgemein = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabRenditenVersorgungswege = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab UtabRenditenVersorgungswegeBAV = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabRenditenInvestmentfonds = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabAssetAllocation = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab utabWohnRiester = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabAllgemein = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.allgemeineEinstellungen1 = new Common_UI.Einstellungen.AllgemeineEinstellungen.AllgemeineEinstellungen();
            this.utabRenditenVersorgungswege = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenVersorgungswege1 = new Common_UI.Einstellungen.Renditen.RenditenVersorgungswege();
            this.utabRenditenVersorgungswegeBAV = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenVersorgungswegeBAV1 = new Common_UI.Einstellungen.Renditen.RenditenVersorgungswegeBAV();
            this.utabRenditenInvestmentfonds = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.renditenInvestmentfonds1 = new Common_UI.Einstellungen.Renditen.RenditenInvestmentfonds();
            this.uTabAssetAllocation = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.assetAllocation1 = new Common_UI.Einstellungen.AssetAllocations.AssetAllocation();
            this.utabWohnRiester = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.wohnRiester1 = new Common_UI.Einstellungen.WohnRiester.WohnRiester();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.utabCtrlVoreinstellungen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.utabAllgemein.SuspendLayout();
            this.utabRenditenVersorgungswege.SuspendLayout();
            this.utabRenditenVersorgungswegeBAV.SuspendLayout();
            this.utabRenditenInvestmentfonds.SuspendLayout();
            this.uTabAssetAllocation.SuspendLayout();
            this.utabWohnRiester.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).BeginInit();
            this.utabCtrlVoreinstellungen.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(984, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(166, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = " Voreinstellungen für Neu-Kunden";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(512, 584);
            this.btnAbbrechen.TabIndex = 1;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(366, 584);
            this.btnOk.TabIndex = 0;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // utabAllgemein
            // 
            this.utabAllgemein.Controls.Add(this.allgemeineEinstellungen1);
            this.utabAllgemein.Location = new System.Drawing.Point(-10000, -10000);
            this.utabAllgemein.Name = "utabAllgemein";
            this.utabAllgemein.Size = new System.Drawing.Size(950, 488);
            // 
            // allgemeineEinstellungen1
            // 
            this.allgemeineEinstellungen1.Location = new System.Drawing.Point(0, 8);
            this.allgemeineEinstellungen1.Name = "allgemeineEinstellungen1";
            this.allgemeineEinstellungen1.Size = new System.Drawing.Size(717, 197);
            this.allgemeineEinstellungen1.Style = null;
            this.allgemeineEinstellungen1.TabIndex = 0;
            // 
            // utabRenditenVersorgungswege
            // 
            this.utabRenditenVersorgungswege.Controls.Add(this.renditenVersorgungswege1);
            this.utabRenditenVersorgungswege.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenVersorgungswege.Name = "utabRenditenVersorgungswege";
            this.utabRenditenVersorgungswege.Size = new System.Drawing.Size(950, 488);
            // 
            // renditenVersorgungswege1
            // 
            this.renditenVersorgungswege1.Location = new System.Drawing.Point(3, 3);
            this.renditenVersorgungswege1.Name = "renditenVersorgungswege1";
            this.renditenVersorgungswege1.Size = new System.Drawing.Size(941, 481);
            this.renditenVersorgungswege1.Style = null;
            this.renditenVersorgungswege1.TabIndex = 0;
            // 
            // utabRenditenVersorgungswegeBAV
            // 
            this.utabRenditenVersorgungswegeBAV.Controls.Add(this.renditenVersorgungswegeBAV1);
            this.utabRenditenVersorgungswegeBAV.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenVersorgungswegeBAV.Name = "utabRenditenVersorgungswegeBAV";
            this.utabRenditenVersorgungswegeBAV.Size = new System.Drawing.Size(950, 488);
            // 
            // renditenVersorgungswegeBAV1
            // 
            this.renditenVersorgungswegeBAV1.Location = new System.Drawing.Point(3, 3);
            this.renditenVersorgungswegeBAV1.Name = "renditenVersorgungswegeBAV1";
            this.renditenVersorgungswegeBAV1.Size = new System.Drawing.Size(940, 479);
            this.renditenVersorgungswegeBAV1.Style = null;
            this.renditenVersorgungswegeBAV1.TabIndex = 0;
            // 
            // utabRenditenInvestmentfonds
            // 
            this.utabRenditenInvestmentfonds.Controls.Add(this.renditenInvestmentfonds1);
            this.utabRenditenInvestmentfonds.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRenditenInvestmentfonds.Name = "utabRenditenInvestmentfonds";
            this.utabRenditenInvestmentfonds.Size = new System.Drawing.Size(950, 488);
            // 
            // renditenInvestmentfonds1
            // 
            this.renditenInvestmentfonds1.Location = new System.Drawing.Point(3, 3);
            this.renditenInvestmentfonds1.Name = "renditenInvestmentfonds1";
            this.renditenInvestmentfonds1.Size = new System.Drawing.Size(923, 196);
            this.renditenInvestmentfonds1.Style = null;
            this.renditenInvestmentfonds1.TabIndex = 0;
            // 
            // uTabAssetAllocation
            // 
            this.uTabAssetAllocation.Controls.Add(this.assetAllocation1);
            this.uTabAssetAllocation.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabAssetAllocation.Name = "uTabAssetAllocation";
            this.uTabAssetAllocation.Size = new System.Drawing.Size(950, 488);
            // 
            // assetAllocation1
            // 
            this.assetAllocation1.AssetAllocationItem = null;
            this.assetAllocation1.Location = new System.Drawing.Point(3, 3);
            this.assetAllocation1.Name = "assetAllocation1";
            this.assetAllocation1.Size = new System.Drawing.Size(781, 305);
            this.assetAllocation1.Style = null;
            this.assetAllocation1.TabIndex = 0;
            // 
            // utabWohnRiester
            // 
            this.utabWohnRiester.Controls.Add(this.wohnRiester1);
            this.utabWohnRiester.Location = new System.Drawing.Point(-10000, -10000);
            this.utabWohnRiester.Name = "utabWohnRiester";
            this.utabWohnRiester.Size = new System.Drawing.Size(950, 488);
            // 
            // wohnRiester1
            // 
            this.wohnRiester1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.wohnRiester1.Location = new System.Drawing.Point(3, 3);
            this.wohnRiester1.Name = "wohnRiester1";
            this.wohnRiester1.Size = new System.Drawing.Size(461, 283);
            this.wohnRiester1.Style = null;
            this.wohnRiester1.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(19, 40);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(580, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "Info: Hier können Sie Voreinstellungen für neue Kunden vorgeben, die Sie kundenspe" +
                "zifisch nochmals anpassen können.";
            // 
            // utabCtrlVoreinstellungen
            // 
            this.utabCtrlVoreinstellungen.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.utabCtrlVoreinstellungen.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabAllgemein);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenVersorgungswege);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenVersorgungswegeBAV);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabRenditenInvestmentfonds);
            this.utabCtrlVoreinstellungen.Controls.Add(this.uTabAssetAllocation);
            this.utabCtrlVoreinstellungen.Controls.Add(this.utabWohnRiester);
            this.utabCtrlVoreinstellungen.Location = new System.Drawing.Point(18, 56);
            this.utabCtrlVoreinstellungen.Name = "utabCtrlVoreinstellungen";
            this.utabCtrlVoreinstellungen.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCtrlVoreinstellungen.Size = new System.Drawing.Size(954, 514);
            this.utabCtrlVoreinstellungen.TabIndex = 3;
            UtabAllgemein.Key = "utabAllgemein";
            UtabAllgemein.TabPage = this.utabAllgemein;
            UtabAllgemein.Text = "Allgemein";
            utabRenditenVersorgungswege.Key = "utabRenditenVersorgungswege";
            utabRenditenVersorgungswege.TabPage = this.utabRenditenVersorgungswege;
            utabRenditenVersorgungswege.Text = "Renditen Versicherungen";
            UtabRenditenVersorgungswegeBAV.Key = "utabRenditenVersorgungswegeBAV";
            UtabRenditenVersorgungswegeBAV.TabPage = this.utabRenditenVersorgungswegeBAV;
            UtabRenditenVersorgungswegeBAV.Text = "Renditen betr. Altersversorgung";
            utabRenditenInvestmentfonds.Key = "utabRenditenInvestmentfonds";
            utabRenditenInvestmentfonds.TabPage = this.utabRenditenInvestmentfonds;
            utabRenditenInvestmentfonds.Text = "Renditen Investmentfonds";
            utabAssetAllocation.Key = "utabAssetAllocation";
            utabAssetAllocation.TabPage = this.uTabAssetAllocation;
            utabAssetAllocation.Text = "Asset Allocation";
            utabWohnRiester.Key = "utabWohnRiester";
            utabWohnRiester.TabPage = this.utabWohnRiester;
            utabWohnRiester.Text = "Bausparfinanzierung";
            this.utabCtrlVoreinstellungen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            UtabAllgemein,
            utabRenditenVersorgungswege,
            UtabRenditenVersorgungswegeBAV,
            utabRenditenInvestmentfonds,
            utabAssetAllocation,
            utabWohnRiester});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(950, 488);
            // 
            // VoreinstellungenNeuKunden
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(984, 617);
            this.Controls.Add(this.utabCtrlVoreinstellungen);
            this.Controls.Add(this.label1);
            this.Name = "VoreinstellungenNeuKunden";
            this.Text = "AltersvorsorgePLANER";
            this.Titel = " Voreinstellungen für Neu-Kunden";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.utabCtrlVoreinstellungen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.utabAllgemein.ResumeLayout(false);
            this.utabRenditenVersorgungswege.ResumeLayout(false);
            this.utabRenditenVersorgungswegeBAV.ResumeLayout(false);
            this.utabRenditenInvestmentfonds.ResumeLayout(false);
            this.uTabAssetAllocation.ResumeLayout(false);
            this.utabWohnRiester.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).EndInit();
            this.utabCtrlVoreinstellungen.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Einstellungen.AllgemeineEinstellungen.AllgemeineEinstellungen allgemeineEinstellungen1;
    private Einstellungen.AssetAllocations.AssetAllocation assetAllocation1;
        public Infragistics.Win.Misc.UltraLabel label1;
        private Einstellungen.Renditen.RenditenInvestmentfonds renditenInvestmentfonds1;
        private Einstellungen.Renditen.RenditenVersorgungswegeBAV renditenVersorgungswegeBAV1;
        private Einstellungen.Renditen.RenditenVersorgungswege renditenVersorgungswege1;
        private Einstellungen.WohnRiester.WohnRiester wohnRiester1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAllgemein;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRenditenVersorgungswege;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRenditenVersorgungswegeBAV;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabRenditenInvestmentfonds;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabAssetAllocation;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabWohnRiester;
        public Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlVoreinstellungen;
    }
}
