using Infragistics.Win;
using DrateMex.CustomControls;
using Tool_UI.ASt.Auswertung;
namespace DrateMex.ASTCustom {
	public partial class Auswertung {
		private System.ComponentModel.IContainer components;        // Required designer variable.
		
        /// Clean up any resources being used.
        protected override void Dispose(System.Boolean disposing) {
			if (disposing && this.components != null) {
				this.components.Dispose();
			}
			
			base.Dispose(disposing);
		}
		
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        private void InitializeComponent() {
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
			this.auswertungTabellen2 = new DrateMex.ASTCustom.AuswertungTabellen();
			this.grpSparplan.SuspendLayout();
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
			this.SuspendLayout();
			// 
			// chkBreakEvenAlter
			// 
			this.chkBreakEvenAlter.Location = new System.Drawing.Point(2,185);
			this.chkBreakEvenAlter.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktanalyseKapital
			// 
			this.chkProduktanalyseKapital.Location = new System.Drawing.Point(2,133);
			this.chkProduktanalyseKapital.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktAnalyseKlassischeRenteKapital
			// 
			this.chkProduktAnalyseKlassischeRenteKapital.Location = new System.Drawing.Point(2,107);
			this.chkProduktAnalyseKlassischeRenteKapital.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktAnalyseKlassischeRente
			// 
			this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(2,81);
			this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktAnalyseBasisrente
			// 
			this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(2,55);
			this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktalternativen
			// 
			this.chkProduktalternativen.Location = new System.Drawing.Point(2,29);
			this.chkProduktalternativen.Size = new System.Drawing.Size(368,19);
			// 
			// chkProduktanalyseKapitalKapital
			// 
			this.chkProduktanalyseKapitalKapital.Location = new System.Drawing.Point(2,159);
			this.chkProduktanalyseKapitalKapital.Size = new System.Drawing.Size(368,19);
			// 
			// chkPersEinkommen
			// 
			this.chkPersEinkommen.Location = new System.Drawing.Point(2,55);
			this.chkPersEinkommen.Size = new System.Drawing.Size(368,19);
			// 
			// chkDeckblatt
			// 
			this.chkDeckblatt.Location = new System.Drawing.Point(2,29);
			this.chkDeckblatt.Size = new System.Drawing.Size(368,19);
			// 
			// btnDokumentAnsicht
			// 
			this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((System.Int32)(((System.Byte)(127)))),((System.Int32)(((System.Byte)(157)))),((System.Int32)(((System.Byte)(185)))));
			// 
			// auswertungTabellen1
			// 
			this.auswertungTabellen1.Visible = false;
			// 
			// utabTabellen
			// 
			this.utabTabellen.Controls.Add(this.auswertungTabellen2);
			this.utabTabellen.Controls.SetChildIndex(this.auswertungTabellen1, 0);
			this.utabTabellen.Controls.SetChildIndex(this.auswertungTabellen2, 0);
			// 
			// utabCtrlAuswertung
			// 
			this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
			this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
			ultraTab1.Key = "uTabAngebot";
			ultraTab1.TabPage = this.ultraTabPageControl1;
			ultraTab1.Text = "Angebot und Antrag";
			this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
			ultraTab1});
			this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
			this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
			this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
			this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
			// 
			// ultraTabPageControl1
			// 
			this.ultraTabPageControl1.Controls.Add(this.printAngebot1);
			this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000,-10000);
			this.ultraTabPageControl1.Name = "ultraTabPageControl1";
			this.ultraTabPageControl1.Size = new System.Drawing.Size(775,532);
			// 
			// printAngebot1
			// 
			this.printAngebot1.Location = new System.Drawing.Point(3,3);
			this.printAngebot1.Name = "printAngebot1";
			this.printAngebot1.Size = new System.Drawing.Size(765,523);
			this.printAngebot1.TabIndex = 0;
			// 
			// auswertungTabellen2
			// 
			this.auswertungTabellen2.Location = new System.Drawing.Point(1,1);
			this.auswertungTabellen2.Name = "auswertungTabellen2";
			this.auswertungTabellen2.Size = new System.Drawing.Size(771,529);
			this.auswertungTabellen2.TabIndex = 1;
			// 
			// Auswertung
			// 
			this.Name = "Auswertung";
			this.grpSparplan.ResumeLayout(false);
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
			this.ResumeLayout(false);
		}

		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
		private DrateMex.CustomControls.PrintAngebot printAngebot1;
		private AuswertungTabellen auswertungTabellen2;
	}
}
