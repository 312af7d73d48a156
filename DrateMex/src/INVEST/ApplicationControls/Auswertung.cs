/*
 * Extends the common evaluation screen with a fund information tab and a report viewer. The
 * constructor builds the controls and, at run time, hides the table tab. initAuswertung reads the
 * scenario's investment data, hands it to the fund control and then runs the base initialisation.
 * On load, the base load runs first. Then the personal data is checked, print settings are copied
 * from the user configuration, a fresh generator is attached to the viewer, and the report is
 * generated while the viewer is hidden.
 */
using System;
using static EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Common_Base;
using Common_Base.Print;
using Common_Print.Interfaces;
using Common_Core.UserConfig;
using Common_Base_Calc.Util;
using DrateMex.CustomControls.INVEST;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.INVEST.ApplicationControls
{
    /// <summary>
    /// Evaluation screen that adds a fund information tab and the generated investment report to
    /// the common evaluation.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        private System.ComponentModel.IContainer components;
        private UltraGroupBox grpInformation;
        /// <summary>
        /// Public checkbox on the report tab; the designer code sets it to checked initially.
        /// </summary>
        public UltraCheckEditor chkHinweis;
        private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        /// <summary>
        /// Fund control on its own tab, filled in initAuswertung from the current investment data.
        /// </summary>
        private CustomControls.INVEST.ctrlFondsinformationen ctrlFondsinformationen1;

        public Auswertung()
        {
            InitializeComponent();

            // Without an application context, as in the designer, the table tab stays visible and
            // no visual style is applied.
            if (AppContextProvider.getApplicationContext() == null) return;

            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
        }

        protected override void initAuswertung()
        {
            // Pending window messages are handled before the scenario is read and the fund tab is
            // filled.
            System.Windows.Forms.Application.DoEvents();

            // The cast requires the customer's scenario to be an INVESTSzenario; any other
            // scenario type throws InvalidCastException here.
            EvnoTo.INVEST.Model.Szenariodaten.InvestmentData investmentData = ((INVESTSzenario)base.Kunde.getSzenario()).getInvestmentData();

            // With APM the overview documents stand for the funds: FENTATIA's when the FENTATIA
            // setting is on, APM's with a non-zero APM share. Self-chosen funds are listed singly.
            bool fuerSelectedFondAnzeigen = investmentData.getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM && investmentData.isFENTATIAVorgabe();
            // For example, with APM chosen and an APM share of 0 this flag is false, while the
            // FENTATIA flag above can still be true if that setting is on.
            bool apmFondAnzeigen = investmentData.getInvestmentwahl() == EvnoTo.INVEST.Model.Types.Enums.Investmentwahl.APM && investmentData.getAPMAnteil() != 0;
            // An empty new InvestmentData is passed as the second data set, so nothing is compared
            // against it.
            ctrlFondsinformationen1.setData(true, investmentData, new EvnoTo.INVEST.Model.Szenariodaten.InvestmentData(), apmFondAnzeigen, fuerSelectedFondAnzeigen, false, false, false, false, false, false, false);

            // In der Basis typenabhängige INVESTMENT-Benutzertexte setzen
            base.initAuswertung();

        }

        protected override void Auswertung_Load(object sender, EventArgs e)
        {
            // Base load runs before anything here, so the report is built only after the base
            // screen setup is done.
            base.Auswertung_Load(sender, e);

            // The personal data is checked before the report is built, because the report uses the
            // prospect's name.
            DetailMaskePersonendaten.CheckPersonendaten(base.Kunde);

            // Bericht anzeigen
            dokumentenAnsicht1.Visible = false;

            // Cover-page variant and chart colour are copied into the global print settings before
            // generation, so the report uses the current user configuration.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // One new generator instance is assigned to both this screen's TextGenerator and the
            // viewer, so both refer to the same report.
            TextGenerator = dokumentenAnsicht1.TextGenerator = this.getTXTextGenReport();
            // Document name is the prospect's name, then "_", then the programme name. For
            // example, name "Meier" and programme "Invest" give "Meier_Invest".
            dokumentenAnsicht1.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getAktuellesProgramm().getProgrammName();
            dokumentenAnsicht1.UseDisclaimer = true;
            // Generation runs while the viewer is hidden, and the viewer is made visible only
            // after GenerateReport returns.
            dokumentenAnsicht1.GenerateReport();

            dokumentenAnsicht1.Visible = true;
        }

        #region ITXTextGen TestReport
        /// <summary>
        /// A new generator is created on every load, so no report state is carried over from an
        /// earlier display.
        /// </summary>
        private DrateMex.Print.TXTextGenReportInvest getTXTextGenReport()
        {
            return new DrateMex.Print.TXTextGenReportInvest();
        }
        #endregion ITXTextGen TestReport
        #region Component Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container is disposed only on explicit disposal and only when it exists; base
            // disposal runs in every case.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Adds the "Fondsinformationen" tab holding the fund control. It also places the viewer,
        /// docked to fill, and the information group with its checkbox on the report tab. Layout is
        /// suspended on every touched container first and resumed at the end.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.dokumentenAnsicht1 = new Common_UI.CustomControls.DokumentenAnsicht();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlFondsinformationen1 = new DrateMex.CustomControls.INVEST.ctrlFondsinformationen();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.grpInformation.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkPersEinkommen
            // 
            this.chkPersEinkommen.Text = "Persönliche Daten";
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTab5.TabPage = this.ultraTabPageControl1;
            ultraTab5.Text = "Fondsinformationen";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab5});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.dokumentenAnsicht1);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            this.utabReport.Controls.SetChildIndex(this.dokumentenAnsicht1, 0);
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.chkHinweis);
            this.grpInformation.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.grpInformation.Location = new System.Drawing.Point(390, 6);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 65);
            this.grpInformation.TabIndex = 67;
            this.grpInformation.TabStop = false;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // chkHinweis
            // 
            this.chkHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkHinweis.Checked = true;
            this.chkHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkHinweis.Location = new System.Drawing.Point(23, 29);
            this.chkHinweis.Name = "chkHinweis";
            this.chkHinweis.Size = new System.Drawing.Size(296, 19);
            this.chkHinweis.TabIndex = 45;
            this.chkHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // dokumentenAnsicht1
            // 
            this.dokumentenAnsicht1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dokumentenAnsicht1.Location = new System.Drawing.Point(0, 0);
            this.dokumentenAnsicht1.Name = "dokumentenAnsicht1";
            this.dokumentenAnsicht1.Size = new System.Drawing.Size(775, 532);
            this.dokumentenAnsicht1.TabIndex = 68;
            this.dokumentenAnsicht1.Tag = "ignore";
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ctrlFondsinformationen1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // ctrlFondsinformationen1
            // 
            this.ctrlFondsinformationen1.Location = new System.Drawing.Point(1, 1);
            this.ctrlFondsinformationen1.Name = "ctrlFondsinformationen1";
            this.ctrlFondsinformationen1.Size = new System.Drawing.Size(771, 528);
            this.ctrlFondsinformationen1.TabIndex = 0;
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
            this.grpInformation.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion


    }
}
