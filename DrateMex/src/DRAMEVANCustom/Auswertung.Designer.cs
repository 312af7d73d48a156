namespace DrateMex.DRAMEVANCustom {

    partial class Auswertung
    {
        private System.ComponentModel.IContainer components = null;

        private DrateMex.CustomControls.PrintVolatium printVolatium1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRisiko;
        private Infragistics.Win.Misc.UltraButton cmdDatenuebergabe;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabAngebot;
        private DrateMex.CustomControls.PrintAngebot printAngebot1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInvestmentstrategie;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private DrateMex.CustomControls.INVEST.ctrlFondsinformationen ctrlFondsinformationen1;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            Infragistics.Win.UltraWinTabControl.UltraTab uTabVolatium = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabAnschreibenAngebot = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab fondinformationen = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.printVolatium1 = new DrateMex.CustomControls.PrintVolatium();
            this.uTabAngebot = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlFondsinformationen1 = new DrateMex.CustomControls.INVEST.ctrlFondsinformationen();
            this.chkRisiko = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.cmdDatenuebergabe = new Infragistics.Win.Misc.UltraButton();
            this.chkInvestmentstrategie = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpUmsetzung.SuspendLayout();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.uTabAngebot.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkAnlagewuensche
            // 
            this.chkAnlagewuensche.Text = "Anlagewünsche/Schichtenvergleich";
            // 
            // grpUmsetzung
            // 
            this.grpUmsetzung.Size = new System.Drawing.Size(374, 50);
            // 
            // grpInformation
            // 
            this.grpInformation.Location = new System.Drawing.Point(390, 281);
            this.grpInformation.Size = new System.Drawing.Size(374, 90);
            // 
            // chkBedarfsdeckung
            // 
            this.chkBedarfsdeckung.Location = new System.Drawing.Point(22, 19);
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkInvestmentstrategie);
            this.grpInhalte.Controls.Add(this.chkRisiko);
            this.grpInhalte.Controls.SetChildIndex(this.chkAnlagewuensche, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkRisiko, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkInvestmentstrategie, 0);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.Controls.Add(this.uTabAngebot);
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl2);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            uTabVolatium.Key = "uTabVolatium";
            uTabVolatium.TabPage = this.ultraTabPageControl1;
            uTabVolatium.Text = "Volatium";
            uTabAnschreibenAngebot.Key = "uTabAngebot";
            uTabAnschreibenAngebot.TabPage = this.uTabAngebot;
            uTabAnschreibenAngebot.Text = "Angebot und Antrag";
            fondinformationen.Key = "fondinformationen";
            fondinformationen.TabPage = this.ultraTabPageControl2;
            fondinformationen.Text = "Fondsinformationen";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            uTabVolatium,
            uTabAnschreibenAngebot,
            fondinformationen});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl2, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.uTabAngebot, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.cmdDatenuebergabe);
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Controls.SetChildIndex(this.cmdDatenuebergabe, 0);
            this.utabReport.Controls.SetChildIndex(this.grpUmsetzung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.printVolatium1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // printVolatium1
            // 
            this.printVolatium1.Location = new System.Drawing.Point(3, 3);
            this.printVolatium1.Name = "printVolatium1";
            this.printVolatium1.Size = new System.Drawing.Size(765, 523);
            this.printVolatium1.TabIndex = 0;
            // 
            // uTabAngebot
            // 
            this.uTabAngebot.Controls.Add(this.printAngebot1);
            this.uTabAngebot.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabAngebot.Name = "uTabAngebot";
            this.uTabAngebot.Size = new System.Drawing.Size(775, 532);
            // 
            // printAngebot1
            // 
            this.printAngebot1.Location = new System.Drawing.Point(3, 3);
            this.printAngebot1.Name = "printAngebot1";
            this.printAngebot1.Size = new System.Drawing.Size(765, 523);
            this.printAngebot1.TabIndex = 0;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ctrlFondsinformationen1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(775, 532);
            // 
            // ctrlFondsinformationen1
            // 
            this.ctrlFondsinformationen1.Location = new System.Drawing.Point(1, 1);
            this.ctrlFondsinformationen1.Name = "ctrlFondsinformationen1";
            this.ctrlFondsinformationen1.Size = new System.Drawing.Size(771, 528);
            this.ctrlFondsinformationen1.TabIndex = 0;
            // 
            // chkRisiko
            // 
            this.chkRisiko.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRisiko.Checked = true;
            this.chkRisiko.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRisiko.Location = new System.Drawing.Point(22, 133);
            this.chkRisiko.Name = "chkRisiko";
            this.chkRisiko.Size = new System.Drawing.Size(307, 19);
            this.chkRisiko.TabIndex = 37;
            this.chkRisiko.Text = "Produktempfehlung";
            // 
            // cmdDatenuebergabe
            // 
            this.cmdDatenuebergabe.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.cmdDatenuebergabe.Location = new System.Drawing.Point(390, 377);
            this.cmdDatenuebergabe.Name = "cmdDatenuebergabe";
            this.cmdDatenuebergabe.Size = new System.Drawing.Size(374, 27);
            this.cmdDatenuebergabe.TabIndex = 72;
            this.cmdDatenuebergabe.Tag = "buttonDefault";
            this.cmdDatenuebergabe.Text = "Datenübergabe an SyraNor ProduktPLANER";
            this.cmdDatenuebergabe.Click += new System.EventHandler(this.cmdDatenuebergabe_Click);
            // 
            // chkInvestmentstrategie
            // 
            this.chkInvestmentstrategie.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInvestmentstrategie.Checked = true;
            this.chkInvestmentstrategie.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInvestmentstrategie.Location = new System.Drawing.Point(22, 161);
            this.chkInvestmentstrategie.Name = "chkInvestmentstrategie";
            this.chkInvestmentstrategie.Size = new System.Drawing.Size(307, 19);
            this.chkInvestmentstrategie.TabIndex = 38;
            this.chkInvestmentstrategie.Text = "Investmentstrategie";
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.grpUmsetzung.ResumeLayout(false);
            this.grpInformation.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.uTabAngebot.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
