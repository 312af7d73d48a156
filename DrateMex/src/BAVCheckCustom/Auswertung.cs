/*
 * Extends the inherited evaluation view with a Volatium print tab, an offer print tab and a
 * checked "Produktempfehlung" option. The constructor builds and orders these tabs; initAuswertung
 * then fills both print controls from the customer's scenario and sets a BAVCHECK text generator.
 */
using System.Drawing;
using System.Windows.Forms;

using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Common_Print.Interfaces;
using DrateMex.Print;
using Common_Core.Model.SzenarioDaten;

namespace DrateMex.BAVCheckCustom
{
	public class Auswertung : Tool_UI.BAVCheck.ApplicationControls.Auswertung
	{
        private DrateMex.CustomControls.PrintVolatium printVolatium1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabVolatium;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabAngebot;
        private DrateMex.CustomControls.PrintAngebot printAngebot1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRisiko;

		public Auswertung()
		{
			InitializeComponent();

			registerKeyEventHandler(this);

			this.setVisualStyle();

            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.Before);
            // Must run after the previous line, since it positions relative to the Angebot tab;
            // the final order is Volatium, Angebot, report.
            this.utabCtrlAuswertung.Tabs["utabVolatium"].Reposition(uTabAngebot.Tab, Infragistics.Win.RelativePosition.Before);
		}

        protected override void initAuswertung()
        {
            base.initAuswertung();

            // The scenario must be a BAVCheckSzenario, or this cast throws.
            BAVCheckSzenario szenario = (BAVCheckSzenario)Kunde.getSzenario();

            // Passes the savings-phase entry count of the base pension route, plus the recommended
            // products.
            this.printVolatium1.setData(szenario.getEmpfehlungBAVProdukte().getVersorgungsWegBasisrente().getVersorgungsweg().getVersorgungGesamt().getAnsparphase().size(), szenario.getEmpfehlungBAVProdukte());
            this.printAngebot1.SetData();

            TextGenerator = getTXTextGenReport();
        }

        private TXTextGenReportBAVCHECK getTXTextGenReport()
        {
            return new TXTextGenReportBAVCHECK();
        }

        /// <summary>
        /// chkRisiko sits at y 107, with chkBAVVorgaben moved below it to 133.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabVolatium = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.printVolatium1 = new DrateMex.CustomControls.PrintVolatium();
            this.uTabAngebot = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
            this.chkRisiko = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.utabVolatium.SuspendLayout();
            this.uTabAngebot.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkAnlagewuensche
            // 
            this.chkAnlagewuensche.Text = "Anlagewünsche/Schichtenvergleich";
            // 
            // chkBAVVorgaben
            // 
            this.chkBAVVorgaben.Location = new System.Drawing.Point(22, 133);
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkRisiko);
            this.grpInhalte.Controls.SetChildIndex(this.chkBAVVorgaben, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkAnlagewuensche, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkRisiko, 0);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.utabVolatium);
            this.utabCtrlAuswertung.Controls.Add(this.uTabAngebot);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTab1.Key = "utabVolatium";
            ultraTab1.TabPage = this.utabVolatium;
            ultraTab1.Text = "Volatium";
            ultraTab2.Key = "uTabAngebot";
            ultraTab2.TabPage = this.uTabAngebot;
            ultraTab2.Text = "Angebot und Antrag";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.uTabAngebot, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabVolatium, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabVolatium
            // 
            this.utabVolatium.Controls.Add(this.printVolatium1);
            this.utabVolatium.Location = new System.Drawing.Point(-10000, -10000);
            this.utabVolatium.Name = "utabVolatium";
            this.utabVolatium.Size = new System.Drawing.Size(775, 532);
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
            // chkRisiko
            // 
            this.chkRisiko.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRisiko.Checked = true;
            this.chkRisiko.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRisiko.Location = new System.Drawing.Point(22, 107);
            this.chkRisiko.Name = "chkRisiko";
            this.chkRisiko.Size = new System.Drawing.Size(307, 19);
            this.chkRisiko.TabIndex = 55;
            this.chkRisiko.Text = "Produktempfehlung";
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.utabVolatium.ResumeLayout(false);
            this.uTabAngebot.ResumeLayout(false);
            this.ResumeLayout(false);

        }
	}
}
