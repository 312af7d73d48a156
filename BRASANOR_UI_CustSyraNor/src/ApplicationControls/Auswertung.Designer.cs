using System;

using System.Drawing;


using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using BRASANOR_UI_CustSyraNor.Print;
using Common_Base.Application;
using EvraRia.Util;
using System.Windows.Forms;
using Common_UI.ApplicationControls;

namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
	public class Auswertung : Common_UI.ApplicationControls.Auswertung
	{
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkEmpfehlung;
		private Infragistics.Win.Misc.UltraGroupBox grpInformation;
		private UltraDateTimeEditor Beratungsdatum;
		private UltraLabel label3;
		public UltraCheckEditor chkInfoHinweis;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
		private DrateMex.CustomControls.PrintAngebot printAngebot1;
		private System.ComponentModel.IContainer components = null;

		public Auswertung()
		{
			this.InitializeComponent();
			this.setVisualStyle();
			this.registerKeyEventHandler(this);

			this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false; 
			this.utabCtrlAuswertung.Tabs["utabBeratungsprotokoll"].Visible = false;
			this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, RelativePosition.AfterTab);
		}

		protected override void setPrintSettingsDetails()
		{
			base.setPrintSettingsDetails();

			this.getPrintSettingsDetailsFromGroupbox(grpInformation);
		}

		protected override void initAuswertung()
		{
			base.initAuswertung();

			base.TextGenerator = new BRASANOR_UI_CustSyraNor.Print.TXTextGenReport();
			this.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_"
					+ this.Kunde.getAktuellesProgramm().getProgrammName()
					+ "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

			this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();
			this.printAngebot1.SetData();
			this.printAngebot1.setProduktauswahlWidth(367);
		}

		private void Beratungsdatum_Validated(object sender, EventArgs e)
		{
			this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(Beratungsdatum.Text));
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
            Infragistics.Win.UltraWinTabControl.UltraTab uTabAngebot = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chkEmpfehlung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.chkEmpfehlung);
            this.grpInhalte.Controls.SetChildIndex(this.chkEmpfehlung, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            // 
            // utabTabellen
            // 
            this.utabTabellen.Location = new System.Drawing.Point(-10000, -10000);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            uTabAngebot.Key = "uTabAngebot";
            uTabAngebot.TabPage = this.ultraTabPageControl1;
            uTabAngebot.Text = "Angebot und Antrag";
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            uTabAngebot});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.printAngebot1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // chkEmpfehlung
            // 
            this.chkEmpfehlung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkEmpfehlung.Checked = true;
            this.chkEmpfehlung.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkEmpfehlung.Location = new System.Drawing.Point(22, 81);
            this.chkEmpfehlung.Name = "chkEmpfehlung";
            this.chkEmpfehlung.Size = new System.Drawing.Size(307, 19);
            this.chkEmpfehlung.TabIndex = 37;
            this.chkEmpfehlung.Text = "Empfehlung";
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(394, 6);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(370, 190);
            this.grpInformation.TabIndex = 59;
            this.grpInformation.TabStop = false;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Tag = null;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(24, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 43;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(285, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // printAngebot1
            // 
            this.printAngebot1.Location = new System.Drawing.Point(3, 3);
            this.printAngebot1.Name = "printAngebot1";
            this.printAngebot1.Size = new System.Drawing.Size(765, 523);
            this.printAngebot1.TabIndex = 0;
            // 
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.grpInformation.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.ResumeLayout(false);

		}
	}
}
