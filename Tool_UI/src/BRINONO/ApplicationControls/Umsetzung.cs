/*
 * Shows how the products implemented in the customer's scenario cover the computed pension gap, as
 * a chart or a table, and lets the user enter contributions and payouts for those products.
 * DataUpdated does the whole refresh. It reads the scenario from Kunde and shows or hides tabs and
 * groups depending on whether any pension or capital products are implemented. It then runs
 * VersorgungslueckeService twice, without and with the products' actual net values, and feeds the
 * results to the percentage field and the chart before filling the product tables. The button and
 * tab handlers change scenario data through dialogs and then call DataUpdated again. The szenario
 * field is assigned only inside DataUpdated, so the handlers rely on at least one refresh having
 * run first.
 */
namespace Tool_UI.BRINONO.ApplicationControls
{
    #region Imports

    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Windows.Forms;

    using ZaldeNor.Versorgungsluecke.Input;
    using ZaldeNor.Versorgungsluecke.Output;

    using Common_Base.Application;
    using Common_Base.Charting.ChartUtil;
    using Common_Base.Print;
    using Common_Base.Types.Finance;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;

    using Common_Core.Basisklassen;
    using Common_Core.Model.Adapter.Versorgungsluecke;
    using Common_Core.Model.Adapter.Versorgungsluecke.Input;
    using Common_Core.Model.Basisdaten.AssetAllocations;
    using Common_Core.Model.SzenarioDaten;
    using Common_Core.UserConfig;
    using Common_Core.Util;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    using Common_UI.ApplicationImplementation.Base;

    using Tool_Core.BRINONO.Model.SzenarioDaten;

    #endregion

    /// <summary>
    /// Umsetzung
    /// </summary>
    public class Umsetzung : UIBasis
    {
        /// <summary>
        /// szenario
        /// </summary>
        private BRINONOSzenario szenario;

        /// <summary>
        /// <see cref="DataUpdated"/>
        /// </summary>
        private bool updating;

        #region Controls
        /// <summary>
        /// Container for designer-created components; the binding source is registered with it, and
        /// Dispose releases it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraGroupBox grpProduktauswahl;
        private Steema.TeeChart.TChart chartProdukteRentenleistungen;
        private Infragistics.Win.Misc.UltraPanel pnlTabelleRentenleistungen;
        private Infragistics.Win.Misc.UltraPanel pnlTabelleKapitalleistungen;
        private System.Windows.Forms.BindingSource bindingProdukteRentenleistung;
        private Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen tabelleRentenleistungen1;
        private Tool_UI.BRINONO.CustomControls.TabelleKapitalleistungen tabelleKapitalleistungen1;
        private Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung tabelleVersorgungslueckeNachUmsetzung1;
        public Common_UI.ButtonControls.PrintButton btnDrucken;
        private Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        private Common_UI.Components.Input.PercentageInput neOffeneAltersversorgungsLueckeNachUmsetzungProzent;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlVersorgungslueckeChartTab;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabGrafik;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTabelle;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlProdukte;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabProdukteRentenleistung;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabProdukteKapitalleistung;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.ButtonControls.CalcButton btnRenteKapitalErfassen;
        private Infragistics.Win.Misc.UltraLabel label3;
        #endregion

        #region Constructor

        /// <summary>
        /// InitializeComponent runs first, so every control exists before setVisualStyle and
        /// registerKeyEventHandler act on this control.
        /// </summary>
        public Umsetzung()
        {
            this.InitializeComponent();

            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        #endregion

        #region updateData
        /// <summary>
        /// Diese Methode wird aufgerufen, wenn <see cref="baseKey"/> Benachrichtigungen über Ereignisse erhält,
        /// die die Daten beeinflussen könnten, die im <see cref="controller"/> dargestellt werden.
        /// </summary>
        public override void DataUpdated()
        {
            // verhindert weitere Aufrufe wahrend der Update Phase
            if (this.updating)
            {
                // A nested call made while a refresh is running is dropped instead of restarting
                // the refresh halfway through.
                return;
            }
            // The flag is cleared only by the last statement, with no try/finally, so an exception
            // before then leaves it set and later calls return here at once.
            this.updating = true;

            // The cast throws InvalidCastException if the customer's scenario is not a
            // BRINONOSzenario; the cached field is what the button handlers work on.
            this.szenario = (BRINONOSzenario)this.Kunde.getSzenario();

            #region Tab Tabnamen: "utabCtrlVersorgungslueckeChartTab" & Tab "utabCtrlProdukte" // Tab Namen
            // Marks the scenario tables dirty before setGroupProduktauswahl reads the gap table
            // from them further down.
            this.szenario.getTabellen().setDirty(true);

            // Each flag is true when at least one implemented product exists; both flags drive tab
            // visibility, the empty-state branch and the arguments passed to the table control.
            bool renten = this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList().size() > 0;
            bool kapital = this.szenario.getEmpfehlungKapitalProdukte().getUmgesetzteKapitalProdukteListe().size() > 0;

            #region Sichtbarmachung der Tabs
            // These string keys must match the UltraTab.Key values assigned in
            // InitializeComponent, or the indexer finds no tab.
            this.utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Visible = renten;
            this.utabCtrlProdukte.Tabs["utabProdukteKapitalleistung"].Visible = kapital;
            #endregion
            #endregion

            #region IAO
            // Regel IAO
            if (!renten && !kapital)
            {
                // With no implemented product, the product group and the chart/table tab control
                // are hidden and the hint group is shown in the same place; the percentage and
                // chart keep their previous values.
                this.grpProduktauswahl.Visible = false;
                this.grpInfoKeinProduktAusgewaehlt.Visible = true;
                this.utabCtrlVersorgungslueckeChartTab.Visible = false;
            }
            else
            {
                // The first input carries no actual values, so this run gives the baseline gap
                // before the implemented products are counted.
                IInputVersorgungsluecke input = new InputVersorgungsluecke(
                    this.Kunde,
                    Rententyp.RENTE,
                    this.szenario.getVersorgungsluecke().getDynamisierung(),
                    this.szenario.getVersorgungsluecke().getProduktVariante());

                VersorgungslueckeService service = new VersorgungslueckeService(input);
                IOutputVersorgungsluecke outputVorRueckrechnung = service.getOutputVersorgungsluecke();

                // Empty lists are the fallback values for the actual series.
                IListJN<BetragDatum> istRenten = new ListJN<BetragDatum>();
                IListJN<BetragDatum> istKapital = new ListJN<BetragDatum>();

                if (this.szenario != null)
                {
                    // Actual net series of the implemented pension and capital products, which the
                    // second service run takes into account.
                    istRenten = this.szenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
                    istKapital = this.szenario.getEmpfehlungKapitalProdukte().getIstNettoRenteUmgesetzteKapitalProdukte();
                }

                // Same parameters as the first input plus the two actual series, so the only
                // difference between the runs is the products' contribution.
                IInputVersorgungsluecke input2 = new InputVersorgungsluecke(
                    this.Kunde,
                    Rententyp.RENTE,
                    this.szenario.getVersorgungsluecke().getDynamisierung(),
                    this.szenario.getVersorgungsluecke().getProduktVariante(),
                    istRenten,
                    istKapital);

                VersorgungslueckeService service2 = new VersorgungslueckeService(input2);
                IOutputVersorgungsluecke outputNachRueckrechnung = service2.getOutputVersorgungsluecke();

                // The coverage percentage combines the baseline run's required capital with the
                // second run's required capital before the check, so both runs must use the same
                // dynamisation and product variant.
                this.setGroupBedarfsdeckung(
                    outputVorRueckrechnung.getNoetigerKapitalbedarfAltersversorgungsLuecke(),
                    outputNachRueckrechnung.getNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung());

                // The chart is rebuilt only in this branch, so when no product is implemented it
                // is not redrawn.
                this.setGroupProduktauswahl(istRenten, istKapital, outputVorRueckrechnung, outputNachRueckrechnung);

                // The group is made visible again after an earlier empty-state refresh hid it.
                this.utabCtrlVersorgungslueckeChartTab.Visible = true;
                this.grpProduktauswahl.Visible = true;
                this.grpInfoKeinProduktAusgewaehlt.Visible = false;
            }
            #endregion

            // Both product tables are refilled on every refresh, also in the empty-state branch,
            // where they receive empty product data.
            this.tabelleRentenleistungen1.setData(
                this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList(),
                this.szenario.getProduktauswahl(),
                false,
                this.baseController);

            this.tabelleKapitalleistungen1.setData(
                this.szenario.getEmpfehlungKapitalProdukte(),
                this.szenario.getProduktauswahl(),
                false,
                true,
                this.baseController);

            // The table control is filled only while its tab is selected; switching tabs raises
            // SelectedTabChanged, which refreshes again and fills it. The order of the arguments
            // here is kapital, then renten.
            if (this.utabCtrlVersorgungslueckeChartTab.Tabs["utabTabelle"].Selected)
            {
                this.tabelleVersorgungslueckeNachUmsetzung1.setData(kapital, renten);
            }

            // Validation runs after every control holds the new values.
            this.checkValidation();

            this.updating = false;
        }
        #endregion

        #region Gruppe Umgesetzte Produkte zur Bedarfsdeckung
        /// <summary>
        /// Writes the coverage that VersorgungslueckeUtil derives from the two required-capital
        /// figures into the read-only percentage field.
        /// </summary>
        private void setGroupBedarfsdeckung(decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach)
        {
            // Zeigt IST Vs Soll
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Value = VersorgungslueckeUtil.getDeckungAltersversorgungsLueckeNachUmsetzungProzent(
                noetigerKapitalbedarfAltersversorgungsLuecke,
                noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach);
        }
        #endregion

        #region Gruppe Produktauswahl
        /// <summary>
        /// Gruppe Produktauswahl
        /// </summary>
        /// <param name="istRenten">IstRenten</param>
        /// <param name="istKapital">IstKapital</param>
        /// <param name="outputVorRueckrechnung"><see cref="IOutputVersorgungsluecke"/></param>
        /// <param name="outputNachRueckrechnung"><see cref="IOutputVersorgungsluecke"/></param>
        private void setGroupProduktauswahl(
         IListJN<BetragDatum> istRenten,
         IListJN<BetragDatum> istKapital,
         IOutputVersorgungsluecke outputVorRueckrechnung,
         IOutputVersorgungsluecke outputNachRueckrechnung)
        {
            // This reads the scenario table that DataUpdated marked dirty before calling this
            // method.
            IListJN<VersorgungsLueckeNachUmsetzung> tabelle = this.szenario.getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();

            this.chartProdukteRentenleistungen.Chart = ChartFactory.createVersorgungslueckeNachUmsetzungChart(tabelle);
            // Refresh makes the chart redraw immediately with the newly assigned Chart object.
            this.chartProdukteRentenleistungen.Refresh();
        }
        #endregion

        #region Button Drucken
        /// <summary>
        /// Opens a modal preview of the gap-after-implementation report; the Name string is the key
        /// handed to the text generator.
        /// </summary>
        private void btnDrucken_Click(object sender, System.EventArgs e)
        {
            AuswertungDataObjekt auswertungDataObjekt = new AuswertungDataObjekt();

            auswertungDataObjekt.Name = "VERSORGUNGSLUECKE_NACHUMSETZUNG";

            Common_UI.ApplicationFrames.DokumentenAnsichtDOC frmDokumentenAnsicht = new Common_UI.ApplicationFrames.DokumentenAnsichtDOC(
                "Versorgungslücke nach Umsetzung",
                new Common_Print.TextGenerators.TXTextGenReportVersorgungssituation(auswertungDataObjekt, 12, null),
                true,
                false);

            // Cover variant and chart colour are copied from the user's custom settings into the
            // PrintSettings singleton before the preview opens.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // The file name is built as surname, first name, the report title and the calculation
            // date in short form, joined by underscores.
            frmDokumentenAnsicht.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_Versorgungslücke nach Umsetzung_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            frmDokumentenAnsicht.ShowDialog(this);
        }
        #endregion

        #region btnBeitragsErfassung_Click
        /// <summary>
        /// Beitragserfassung für Renten und Kapitalprodukte aufrufen
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        private void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // The selected product tab chooses the path: the pension tab opens the general
            // contribution dialog, and any other selection opens the capital-product dialog.
            if (this.utabCtrlProdukte.Tabs["utabProdukteRentenleistung"].Selected)
            {
                Common_UI.ApplicationFrames.Beitragserfassung dlgBeitragserfassung =
                    new Common_UI.ApplicationFrames.Beitragserfassung(
                        this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList());

                DialogResult dr = dlgBeitragserfassung.ShowDialog(this);
                // The dialog is disposed right after it closes; only its chosen path is read
                // afterwards.
                dlgBeitragserfassung.Dispose();

                // This branch does not call DataUpdated after the entry dialog closes, unlike the
                // capital branch below.
                if (dr == DialogResult.OK)
                {
                    // The runtime type of the chosen path selects the entry dialog: Riester, one
                    // of five company-pension types, basic pension, or the private pension dialog
                    // for everything else.
                    if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
                    {
                        Common_UI.ApplicationFrames.ErfassungRiester dlgErfassungRiester =
                            new Common_UI.ApplicationFrames.ErfassungRiester((VersorgungsWegRiester)dlgBeitragserfassung.getVersorgungswegGewaehlt());
                        dlgErfassungRiester.ShowDialog(this);
                    }
                    else if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge
                             || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse
                             || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionskasse
                             || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionsfonds
                             || dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage)
                    {
                        Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV dlgErfassungBAV =
                            new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBAV(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true);
                        dlgErfassungBAV.ShowDialog(this);
                    }
                    else if (dlgBeitragserfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
                    {
                        Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente dlgErfassungBasisrente =
                            new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungBasisrente(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true, true, true, true, true, "InfoKuerzungsbetrag");
                        dlgErfassungBasisrente.ShowDialog(this);
                    }
                    else // alle anderen
                    {
                        // The is-tests are all false for a null selection, so a null path also
                        // ends up in this dialog.
                        Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente dlgErfassungPrivateRente =
                            new Common_UI.ApplicationFrames.Beitragserfassungen.ErfassungPrivateRente(dlgBeitragserfassung.getVersorgungswegGewaehlt(),true,true,true);
                        dlgErfassungPrivateRente.ShowDialog(this);
                    }
                }
            }
            else
            {
                // Soll Asset aus Wunsch und Vorgabe Anlagehorizont rauslesen
                Asset sollAsset = this.Kunde.getSzenario().getVersorgungsluecke().getSollAsset(this.Kunde.getBerechnungsparameter().getAssetAllocation().getRelevanteAsset(this.Kunde.getSzenario().getAnlagewuensche().getAnlagestrategie(), this.szenario.getEmpfehlungKapitalProdukte().getAnlagehorizont()));
                // The dialog is pre-filled with the current contribution dynamics, the
                // current-year actual contribution sum, the equity fund path's payment period and
                // flags, and a target asset taken from the relevant asset for the customer's
                // strategy and the capital products' horizon.
                decimal beitragsdynamik = this.szenario.getEmpfehlungKapitalProdukte().getBeitragsdynamikKapitalProdukte();
                var summeIstBeitrag = this.szenario.getEmpfehlungKapitalProdukte().getSummeIstBeitragKapitalprodukteAktuellesJahr();
                Tool_UI.BRINONO.ApplicationFrames.ErfassungKapitalProdukte dlg = new Tool_UI.BRINONO.ApplicationFrames.ErfassungKapitalProdukte(
                    summeIstBeitrag,
                    beitragsdynamik,
                    this.szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getBeitragsZahlungsdauer(),
                    null,
                    sollAsset,
                    this.szenario.getEmpfehlungKapitalProdukte().isAssetAllocationDurchBenutzerGeaendert(),
                    false,
                    this.szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getRentenbeginnJahr(), 
                    this.szenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().isBeitragsZahlungsdauerKuerzen());

                DialogResult dr = dlg.ShowDialog(this);

                if (dr == DialogResult.OK)
                {
                    // hier Beitragsvorgabe uebergeben
                    this.szenario.getEmpfehlungKapitalProdukte().setBeitragVonUserGeandert(true);
                    // The asset flag is taken from the dialog, so closing with OK can also clear
                    // an earlier user change.
                    this.szenario.getEmpfehlungKapitalProdukte().setAssetAllocationDurchBenutzerGeaendert(dlg.getAssetAllocationDurchBenutzerGeaendert());

                    decimal summeIstBeitragAktuellesJahr = this.szenario.getEmpfehlungKapitalProdukte().getSummeIstBeitragKapitalprodukteAktuellesJahr();
                    // The dialog sum rescales the current target sum by the ratio of the dialog
                    // sum to the actual sum. For example, with a target of 200, an actual sum of
                    // 100 and a dialog sum of 150, the result is 200 × 1.5 = 300. An actual sum of
                    // zero gives 0, so no division by zero happens.
                    decimal summeBetragVorgabeAktuellesJahr = summeIstBeitragAktuellesJahr != 0
                        ? this.szenario.getEmpfehlungKapitalProdukte().getSummeBeitragKapitalprodukteAktuellesJahr() * (dlg.getSummeBeitraege() / summeIstBeitragAktuellesJahr)
                        : 0;

                    // A positive actual sum uses the scaled value; zero or a negative sum stores
                    // the dialog sum unchanged.
                    if (this.szenario.getEmpfehlungKapitalProdukte().getSummeIstBeitragKapitalprodukteAktuellesJahr() > 0)
                    {
                        this.szenario.getEmpfehlungKapitalProdukte().setDynamikUndBeitragAktuellesJahr(dlg.getBeitragsDynamik(), summeBetragVorgabeAktuellesJahr, dlg.getBeitragsZahlungsdauer(), dlg.getBeitragsZahlungsdauerKuerzen());
                    }
                    else
                    {
                        this.szenario.getEmpfehlungKapitalProdukte().setDynamikUndBeitragAktuellesJahr(dlg.getBeitragsDynamik(), dlg.getSummeBeitraege(), dlg.getBeitragsZahlungsdauer(), dlg.getBeitragsZahlungsdauerKuerzen());
                    }
                    // The capital recommendation is marked dirty, then a full refresh shows the
                    // new contributions.
                    this.szenario.getEmpfehlungKapitalProdukte().setDirty(true);
                    this.DataUpdated();
                }
            }
        }
        #endregion

        #region Dispose
        /// <summary>
        /// The designer container is disposed first, then the binding source and the three table
        /// controls explicitly, and the base class last.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }

            if (disposing)
            {
                this.bindingProdukteRentenleistung.Dispose();
                this.tabelleRentenleistungen1.Dispose();
                this.tabelleKapitalleistungen1.Dispose();
                this.tabelleVersorgungslueckeNachUmsetzung1.Dispose();
            }

            base.Dispose(disposing);
        }
        #endregion

        #region utabCtrlGrafikTabelle_SelectedTabChanged
        /// <summary>
        /// Any tab switch triggers a full refresh, which is how the table tab gets filled when it
        /// becomes selected.
        /// </summary>
        private void utabCtrlVersorgungslueckeChartTab_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
        {
            this.DataUpdated();
        }
        #endregion

        #region btnRenteKapitalErfassen_Click

        /// <summary>Btn rente kapital erfassen click.</summary>
        /// <param name="sender">Der sender.</param>
        /// <param name="e">Das <see cref="EventArgs"/> Instanz, das das Ereignis enthält.</param>
        private void btnRenteKapitalErfassen_Click(object sender, EventArgs e)
        {
            // Reuses the contribution dialog with a different title to choose the path for which
            // payout or pension values are entered.
            Common_UI.ApplicationFrames.Beitragserfassung dlgBeitragserfassung = new Common_UI.ApplicationFrames.Beitragserfassung(this.szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList());
            dlgBeitragserfassung.lblTitel.Text = "Erfassung Ablaufleistung/Rente";

            DialogResult dr = dlgBeitragserfassung.ShowDialog(this);
            dlgBeitragserfassung.Dispose();

            // Cancelling the selection ends the handler without opening the value dialog or
            // refreshing.
            if (dr != DialogResult.OK)
            {
                return;
            }

            // The value dialog opens for the chosen path, and its result is not checked.
            Common_UI.ApplicationFrames.ErfassungVorgabewerte erfassungVorgabewerte = new Common_UI.ApplicationFrames.ErfassungVorgabewerte(dlgBeitragserfassung.getVersorgungswegGewaehlt(), true, true);
            erfassungVorgabewerte.ShowDialog(this);

            // The screen is refreshed however the value dialog was closed.
            this.DataUpdated();
        }
        #endregion

        #region InitializeComponent
        /// <summary>
        /// Builds the layout: the product group and the hint group share the position (19, 14) and
        /// are swapped by DataUpdated, and the tab keys set here are the strings the handlers look
        /// up.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabProdukteRentenleistung = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlTabelleRentenleistungen = new Infragistics.Win.Misc.UltraPanel();
            this.tabelleRentenleistungen1 = new Common_UI.CustomControls.VorsorgeProdukte.TabelleRentenleistungen();
            this.utabProdukteKapitalleistung = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlTabelleKapitalleistungen = new Infragistics.Win.Misc.UltraPanel();
            this.tabelleKapitalleistungen1 = new Tool_UI.BRINONO.CustomControls.TabelleKapitalleistungen();
            this.utabGrafik = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chartProdukteRentenleistungen = new Steema.TeeChart.TChart();
            this.utabTabelle = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.tabelleVersorgungslueckeNachUmsetzung1 = new Common_UI.CustomControls.Versorgungsluecke.TabelleVersorgungslueckeNachUmsetzung();
            this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnRenteKapitalErfassen = new Common_UI.ButtonControls.CalcButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent = new Common_UI.Components.Input.PercentageInput();
            this.utabCtrlProdukte = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.utabCtrlVersorgungslueckeChartTab = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.bindingProdukteRentenleistung = new System.Windows.Forms.BindingSource(this.components);
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.utabProdukteRentenleistung.SuspendLayout();
            this.pnlTabelleRentenleistungen.SuspendLayout();
            this.utabProdukteKapitalleistung.SuspendLayout();
            this.pnlTabelleKapitalleistungen.SuspendLayout();
            this.utabGrafik.SuspendLayout();
            this.utabTabelle.SuspendLayout();
            this.grpProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlProdukte)).BeginInit();
            this.utabCtrlProdukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVersorgungslueckeChartTab)).BeginInit();
            this.utabCtrlVersorgungslueckeChartTab.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).BeginInit();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabProdukteRentenleistung
            // 
            this.utabProdukteRentenleistung.Controls.Add(this.pnlTabelleRentenleistungen);
            this.utabProdukteRentenleistung.Location = new System.Drawing.Point(2, 24);
            this.utabProdukteRentenleistung.Name = "utabProdukteRentenleistung";
            this.utabProdukteRentenleistung.Size = new System.Drawing.Size(772, 103);
            // 
            // pnlTabelleRentenleistungen
            // 
            this.pnlTabelleRentenleistungen.ClientArea.Controls.Add(this.tabelleRentenleistungen1);
            this.pnlTabelleRentenleistungen.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTabelleRentenleistungen.Location = new System.Drawing.Point(0, 0);
            this.pnlTabelleRentenleistungen.Name = "pnlTabelleRentenleistungen";
            this.pnlTabelleRentenleistungen.Padding = new System.Windows.Forms.Padding(5);
            this.pnlTabelleRentenleistungen.Size = new System.Drawing.Size(772, 102);
            this.pnlTabelleRentenleistungen.TabIndex = 0;
            // 
            // tabelleRentenleistungen1
            // 
            this.tabelleRentenleistungen1.BackColor = System.Drawing.Color.White;
            this.tabelleRentenleistungen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabelleRentenleistungen1.Location = new System.Drawing.Point(5, 5);
            this.tabelleRentenleistungen1.Name = "tabelleRentenleistungen1";
            this.tabelleRentenleistungen1.Size = new System.Drawing.Size(762, 92);
            this.tabelleRentenleistungen1.TabIndex = 2;
            this.tabelleRentenleistungen1.TabStop = false;
            this.tabelleRentenleistungen1.Tag = "ignore";
            // 
            // utabProdukteKapitalleistung
            // 
            this.utabProdukteKapitalleistung.Controls.Add(this.pnlTabelleKapitalleistungen);
            this.utabProdukteKapitalleistung.Location = new System.Drawing.Point(-10000, -10000);
            this.utabProdukteKapitalleistung.Name = "utabProdukteKapitalleistung";
            this.utabProdukteKapitalleistung.Size = new System.Drawing.Size(772, 103);
            // 
            // pnlTabelleKapitalleistungen
            // 
            this.pnlTabelleKapitalleistungen.ClientArea.Controls.Add(this.tabelleKapitalleistungen1);
            this.pnlTabelleKapitalleistungen.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTabelleKapitalleistungen.Location = new System.Drawing.Point(0, 0);
            this.pnlTabelleKapitalleistungen.Name = "pnlTabelleKapitalleistungen";
            this.pnlTabelleKapitalleistungen.Padding = new System.Windows.Forms.Padding(5);
            this.pnlTabelleKapitalleistungen.Size = new System.Drawing.Size(772, 102);
            this.pnlTabelleKapitalleistungen.TabIndex = 1;
            // 
            // tabelleKapitalleistungen1
            // 
            this.tabelleKapitalleistungen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabelleKapitalleistungen1.Location = new System.Drawing.Point(5, 5);
            this.tabelleKapitalleistungen1.Name = "tabelleKapitalleistungen1";
            this.tabelleKapitalleistungen1.Size = new System.Drawing.Size(762, 92);
            this.tabelleKapitalleistungen1.TabIndex = 3;
            this.tabelleKapitalleistungen1.TabStop = false;
            // 
            // utabGrafik
            // 
            this.utabGrafik.Controls.Add(this.chartProdukteRentenleistungen);
            this.utabGrafik.Location = new System.Drawing.Point(-10000, -10000);
            this.utabGrafik.Name = "utabGrafik";
            this.utabGrafik.Size = new System.Drawing.Size(781, 291);
            // 
            // chartProdukteRentenleistungen
            // 
            this.chartProdukteRentenleistungen.Aspect.ElevationFloat = 345D;
            this.chartProdukteRentenleistungen.Aspect.RotationFloat = 345D;
            this.chartProdukteRentenleistungen.Axes.Bottom.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Depth.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Depth.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Left.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Left.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Right.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Right.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.Axes.Top.Automatic = true;
            this.chartProdukteRentenleistungen.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartProdukteRentenleistungen.Axes.Top.Grid.ZPosition = 0D;
            this.chartProdukteRentenleistungen.BackColor = System.Drawing.Color.Transparent;
            this.chartProdukteRentenleistungen.Header.Lines = new string[] { "TeeChart" };
            this.chartProdukteRentenleistungen.Header.Visible = false;
            this.chartProdukteRentenleistungen.Legend.Shadow.Visible = true;
            this.chartProdukteRentenleistungen.Legend.Title.Font.Bold = true;
            this.chartProdukteRentenleistungen.Legend.Title.Pen.Visible = false;
            this.chartProdukteRentenleistungen.Location = new System.Drawing.Point(0, 2);
            this.chartProdukteRentenleistungen.Name = "chartProdukteRentenleistungen";
            this.chartProdukteRentenleistungen.Panel.Brush.Color = System.Drawing.Color.FromArgb(0, 255, 255, 255);
            this.chartProdukteRentenleistungen.Size = new System.Drawing.Size(775, 286);
            this.chartProdukteRentenleistungen.TabIndex = 1;
            this.chartProdukteRentenleistungen.TabStop = false;
            this.chartProdukteRentenleistungen.Walls.Back.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Bottom.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Left.AutoHide = false;
            this.chartProdukteRentenleistungen.Walls.Right.AutoHide = false;
            // 
            // utabTabelle
            // 
            this.utabTabelle.Controls.Add(this.label3);
            this.utabTabelle.Controls.Add(this.btnDrucken);
            this.utabTabelle.Controls.Add(this.tabelleVersorgungslueckeNachUmsetzung1);
            this.utabTabelle.Location = new System.Drawing.Point(2, 24);
            this.utabTabelle.Name = "utabTabelle";
            this.utabTabelle.Size = new System.Drawing.Size(781, 291);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 1);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(210, 22);
            this.label3.TabIndex = 41;
            this.label3.Text = "Anzeige der Werte: pro Monat";
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnDrucken.Location = new System.Drawing.Point(670, 0);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(95, 25);
            this.btnDrucken.TabIndex = 40;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // tabelleVersorgungslueckeNachUmsetzung1
            // 
            this.tabelleVersorgungslueckeNachUmsetzung1.Location = new System.Drawing.Point(0, 27);
            this.tabelleVersorgungslueckeNachUmsetzung1.Name = "tabelleVersorgungslueckeNachUmsetzung1";
            this.tabelleVersorgungslueckeNachUmsetzung1.Size = new System.Drawing.Size(778, 261);
            this.tabelleVersorgungslueckeNachUmsetzung1.TabIndex = 0;
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.btnRenteKapitalErfassen);
            this.grpProduktauswahl.Controls.Add(this.label1);
            this.grpProduktauswahl.Controls.Add(this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent);
            this.grpProduktauswahl.Controls.Add(this.utabCtrlProdukte);
            this.grpProduktauswahl.Controls.Add(this.label2);
            this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
            this.grpProduktauswahl.Location = new System.Drawing.Point(19, 14);
            this.grpProduktauswahl.Name = "grpProduktauswahl";
            this.grpProduktauswahl.Size = new System.Drawing.Size(786, 229);
            this.grpProduktauswahl.TabIndex = 0;
            this.grpProduktauswahl.TabStop = false;
            this.grpProduktauswahl.Text = "Umgesetzte Produkte zur Bedarfsdeckung";
            // 
            // btnRenteKapitalErfassen
            // 
            this.btnRenteKapitalErfassen.BackColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteKapitalErfassen.Location = new System.Drawing.Point(626, 192);
            this.btnRenteKapitalErfassen.Name = "btnRenteKapitalErfassen";
            this.btnRenteKapitalErfassen.Size = new System.Drawing.Size(157, 25);
            this.btnRenteKapitalErfassen.TabIndex = 113;
            this.btnRenteKapitalErfassen.TabStop = false;
            this.btnRenteKapitalErfassen.Tag = "calcButtonBig";
            this.btnRenteKapitalErfassen.Text = "Ablaufleistung/Rente";
            this.btnRenteKapitalErfassen.Click += new System.EventHandler(this.btnRenteKapitalErfassen_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 192);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(571, 22);
            this.label1.TabIndex = 87;
            this.label1.Text = "Hinweis: Über- und Unterversorgungen werden bei der Deckungsquote miteinander verrechnet.";
            // 
            // neOffeneAltersversorgungsLueckeNachUmsetzungProzent
            // 
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Location = new System.Drawing.Point(515, 157);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Name = "neOffeneAltersversorgungsLueckeNachUmsetzungProzent";
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.ReadOnly = true;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Size = new System.Drawing.Size(96, 22);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabIndex = 5;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.TabStop = false;
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Tag = null;
            // 
            // utabCtrlProdukte
            // 
            this.utabCtrlProdukte.Controls.Add(this.ultraTabSharedControlsPage2);
            this.utabCtrlProdukte.Controls.Add(this.utabProdukteRentenleistung);
            this.utabCtrlProdukte.Controls.Add(this.utabProdukteKapitalleistung);
            this.utabCtrlProdukte.Location = new System.Drawing.Point(6, 22);
            this.utabCtrlProdukte.Name = "utabCtrlProdukte";
            this.utabCtrlProdukte.SharedControlsPage = this.ultraTabSharedControlsPage2;
            this.utabCtrlProdukte.Size = new System.Drawing.Size(776, 129);
            this.utabCtrlProdukte.TabIndex = 37;
            ultraTab1.Key = "utabProdukteRentenleistung";
            ultraTab1.TabPage = this.utabProdukteRentenleistung;
            ultraTab1.Text = "Bedarfsdeckung mit Rentenleistung";
            ultraTab2.Key = "utabProdukteKapitalleistung";
            ultraTab2.TabPage = this.utabProdukteKapitalleistung;
            ultraTab2.Text = "Bedarfsdeckung mit Kapitalleistung";
            this.utabCtrlProdukte.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage2
            // 
            this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(772, 103);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 157);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(494, 22);
            this.label2.TabIndex = 4;
            this.label2.Text = "Deckung der Versorgungslücke in % mit den umgesetzten Produkten:";
            // 
            // btnBeitragsErfassung
            // 
            this.btnBeitragsErfassung.BackColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(626, 157);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(157, 25);
            this.btnBeitragsErfassung.TabIndex = 86;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // utabCtrlVersorgungslueckeChartTab
            // 
            this.utabCtrlVersorgungslueckeChartTab.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlVersorgungslueckeChartTab.Controls.Add(this.utabGrafik);
            this.utabCtrlVersorgungslueckeChartTab.Controls.Add(this.utabTabelle);
            this.utabCtrlVersorgungslueckeChartTab.Location = new System.Drawing.Point(19, 247);
            this.utabCtrlVersorgungslueckeChartTab.Name = "utabCtrlVersorgungslueckeChartTab";
            this.utabCtrlVersorgungslueckeChartTab.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCtrlVersorgungslueckeChartTab.Size = new System.Drawing.Size(785, 317);
            this.utabCtrlVersorgungslueckeChartTab.TabIndex = 37;
            ultraTab3.Key = "utabGrafik";
            ultraTab3.TabPage = this.utabGrafik;
            ultraTab3.Text = "Bedarfsdeckung pro Monat";
            ultraTab4.Key = "utabTabelle";
            ultraTab4.TabPage = this.utabTabelle;
            ultraTab4.Text = "Tabelle";
            this.utabCtrlVersorgungslueckeChartTab.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab3,
            ultraTab4});
            this.utabCtrlVersorgungslueckeChartTab.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.utabCtrlVersorgungslueckeChartTab_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(781, 291);
            // 
            // bindingProdukteRentenleistung
            // 
            this.bindingProdukteRentenleistung.DataSource = typeof(Common_Core.Model.SzenarioDaten.VersorgungswegRente);
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 36;
            this.grpInfoKeinProduktAusgewaehlt.TabStop = false;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(292, 13);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske 'Auswahl' kein Produkt ausgewählt.";
            // 
            // Umsetzung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpProduktauswahl);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.utabCtrlVersorgungslueckeChartTab);
            this.Name = "Umsetzung";
            this.Size = new System.Drawing.Size(920, 611);
            this.utabProdukteRentenleistung.ResumeLayout(false);
            this.pnlTabelleRentenleistungen.ResumeLayout(false);
            this.utabProdukteKapitalleistung.ResumeLayout(false);
            this.pnlTabelleKapitalleistungen.ResumeLayout(false);
            this.utabGrafik.ResumeLayout(false);
            this.utabTabelle.ResumeLayout(false);
            this.grpProduktauswahl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlProdukte)).EndInit();
            this.utabCtrlProdukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVersorgungslueckeChartTab)).EndInit();
            this.utabCtrlVersorgungslueckeChartTab.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).EndInit();
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
