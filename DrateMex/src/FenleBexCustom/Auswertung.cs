/*
 * Extends the inherited evaluation screen with an offer tab and its own report generator. The
 * constructor adds the designer tab and moves it next to the report tab. initAuswertung computes
 * the client's tax savings, then derives the classic private pension path from them. It builds the
 * time data from that path and writes the savings into the scenario. Only after that does it run
 * the inherited initialisation, fill the offer panel and set the text generator.
 */
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Print.Interfaces;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_UI.FenleBex.ApplicationControls;
using EvnoTo;
using ZaldeNor.Zeitdaten.Input;
using Common_Base_Calc.Util;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using DrateMex.Print;
using DrateMex.CustomControls;
using Infragistics.Win.UltraWinTabControl;

namespace DrateMex.FenleBexCustom
{
    public class Auswertung : Tool_UI.FenleBex.ApplicationControls.Auswertung
    {
        #region Methods

        public Auswertung()
        {
            // InitializeComponent has to run before the reposition call below, because the offer
            // tab only exists once it has been added there.
            InitializeComponent();

            setVisualStyle();

            // Designer-added tabs are appended after the inherited ones, so the offer tab is moved
            // to sit directly after the report tab; the key must match the one set in
            // InitializeComponent or the lookup fails.
            utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.After);
        }

        protected override void initAuswertung()
        {

            // The cast requires the client's scenario to be a JalteBex; any other scenario type
            // throws InvalidCastException here.
            EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex szenario = (EvnoTo.Model.SzenarioDaten.FenleBex.JalteBex)Kunde.getSzenario();

            // A fresh savings result is computed from the client on every initialisation, so edits
            // to the client data made since the last call are taken into account.
            InputSteuerersparnis input = new InputSteuerersparnis(Kunde);
            SteuerersparnisService steuerSrv = new SteuerersparnisService(input);
            IOutputSteuerersparnis steuerersparnis = steuerSrv.getOutputSteuerersparnis();

            // The classic pension path is requested with the savings of the year in which the
            // basic pension insurance starts, plus three further figures from the same savings
            // result.
            VersorgungswegKlassischeRenteSER vwRente;
            vwRente = szenario.getVersorgungswegKlassischeRente(steuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(
                                                                                    szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
                                                                steuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                                                steuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                                                steuerersparnis.getGesamtErsparnisSchnitt());

            // The time data uses the insurance start and pension start year taken from vwRente, so
            // it must be built after getVersorgungswegKlassischeRente.
            InputZeitdaten inputZeit = new InputZeitdaten(vwRente.getVersicherungsbeginnVI(), vwRente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            new ZeitdatenService(inputZeit);

            // The tax savings are written into the scenario before base.initAuswertung runs, so
            // the inherited evaluation and the tables see the values computed here.
            szenario.setValues(szenario.getProduktlinie(),
                                steuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
                                steuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                                steuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(),
                                steuerersparnis.getGesamtErsparnisSchnitt());

            // The offer panel and the report generator are set only after the base initialisation,
            // so they work on the scenario as updated above.
            base.initAuswertung();

            printAngebot1.SetData();

            // This is set after the base call, so any generator assigned during the inherited
            // initialisation is replaced and reports of this screen use the FenleBex report class.
            TextGenerator = new TXTextGenReportFenleBex();
        }

        #endregion

        #region InitializeComponent

        /// <summary>
        /// Print panel placed on the offer tab. It is created and sized in InitializeComponent and
        /// filled in initAuswertung.
        /// </summary>
        private DrateMex.CustomControls.PrintAngebot printAngebot1;
        /// <summary>
        /// Page that holds the print panel. Its tab carries the key "uTabAngebot", which the
        /// constructor uses to reposition it.
        /// </summary>
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;

        /// <summary>
        /// Adds the "Angebot und Antrag" tab page holding the print panel to the inherited
        /// evaluation tab control.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.printAngebot1 = new DrateMex.CustomControls.PrintAngebot();
            this.grpInformation.SuspendLayout();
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
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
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
            // utabReport
            // 
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.printAngebot1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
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
            this.Name = "Auswertung";
            this.grpInformation.ResumeLayout(false);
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

        #endregion

    }

}
