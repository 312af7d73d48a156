/*
 * Shows the implemented pension products of the current customer scenario and how far they close
 * the retirement gap. DataUpdated does the work: it reads the scenario, and if no product is
 * implemented it hides the chart tabs and product group and shows only the hint box. Otherwise it
 * runs the gap service twice, without and with the net pensions of the implemented products, and
 * turns the two results into a coverage percentage and a chart. It then passes the product list to
 * the overview, detail and table controls. The updating flag blocks nested or suspended refreshes,
 * and the contribution button wraps its entry dialogs in SuspendUpdate/ResumeUpdate so that the
 * view refreshes only once afterwards.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabControl;
using Common_UI.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_Base.Application;
using Common_Base.Print;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_UI.ButtonControls;
using DrateMex.CustomControls;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Common_UI.Components.Input;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using EvraRia.Collection;
using Common_UI.CustomControls.Versorgungsluecke;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Common_UI.Util;
using Common_Base_Calc.Types.Finance;

using Common_Base.Types.Finance;
using Common_Print.Interfaces;
using Common_Print.TextGenerators;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model.SzenarioDaten;
using System.Xml.Serialization;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using System.Runtime.InteropServices;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;
using Common_Core.Model.Adapter;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_Base_Calc.Util;
using ZaldeNor.Versorgungsluecke.Input;
using Common_UI.ApplicationImplementation;

namespace DrateMex.DRAMEVANCustom
{
    /// <summary>
    /// UI-Element zur Anzeige der Umsetzung
    /// </summary>
    public partial class Umsetzung : UIBasis, IUpdateableControl
    {
        /// <summary>
        /// Set on each DataUpdated run and read later by setGroupProduktauswahl and the
        /// contribution button handler.
        /// </summary>
        private DRAMEVANSzenario avsszenario;
        /// <summary>
        /// Does two jobs: it blocks reentry while DataUpdated runs, and it holds SuspendUpdate's
        /// lock until ResumeUpdate clears it.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Makes sure the incomplete-recommendation info box appears at most once per control
        /// instance.
        /// </summary>
        private bool firstStart = true;
        #region Steuerungsmethoden

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public Umsetzung()
        {
            InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// AbstractionLevel-Methode: Sperrt die automatische Aktualisierung
        /// </summary>
        /// <see cref="Common_UI.Interfaces.IUpdateableControl.SuspendUpdate()"/>
        public void SuspendUpdate()
        {
            // While this is set, DataUpdated returns at once, so scenario changes made in the
            // meantime stay off screen until ResumeUpdate(true) or the next DataUpdated.
            updating = true;
        }

        /// <summary>
        /// AbstractionLevel-Methode: Entsperrt die automatische Aktualisierung
        /// </summary>
        /// <param name="doUpdate">Gibt an, ob nach dem Entsperren gleich die UI aktualisiert werden soll (default = true).</param>
        /// <see cref="Common_UI.Interfaces.IUpdateableControl.ResumeUpdate(bool)"/>
        public void ResumeUpdate(bool doUpdate)
        {
            updating = false;
            if (doUpdate)
            {
                // The flag is cleared first; otherwise this call would stop at DataUpdated's
                // guard.
                this.DataUpdated();
            }
        }

        /// <summary>
        /// Methode zur Anzeige der gepoolten Parameter im UI
        /// </summary>
        /// <see cref="Common_UI.ApplicationImplementation.Base.UIBasis.DataUpdated()"/>
        public override void DataUpdated()
        {
            // Skips the refresh while suspended or while a refresh is already running.
            if (updating) return;

            // Held for the whole run so that any DataUpdated call set off by the setData calls
            // below is ignored; it is cleared at the end.
            updating = true;

            this.avsszenario = (DRAMEVANSzenario)Kunde.getSzenario();

            // Marks the scenario tables dirty before setGroupProduktauswahl and the table control
            // read them below.
            avsszenario.getTabellen().setDirty(true);

            IListJN<VersorgungswegRente> umgesetzteProdukte = avsszenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList();
            // With an empty list the results are hidden and the hint box is shown. Both group
            // boxes sit at (19,14), so only one of them may be visible.
            if (umgesetzteProdukte.size() == 0)
            {
                this.ultraTabControl1.Visible = false;
                this.grpProduktauswahl.Visible = false;
                this.grpInfoKeinProduktAusgewaehlt.Visible = true;

            }
            else
            {
                // Baseline run: the input has no product pensions, so its output gives the gap
                // before implementation.
                IInputVersorgungsluecke inputVorProdukt = new InputVersorgungsluecke(
                    Kunde,
                    Rententyp.AltersRente,
                    avsszenario.getVersorgungsluecke().getDynamisierung(),
                    avsszenario.getVersorgungsluecke().getProduktVariante());
                VersorgungslueckeService vorService = new VersorgungslueckeService(inputVorProdukt);
                IOutputVersorgungsluecke outputVorProdukte = vorService.getOutputVersorgungsluecke();

                IListJN<BetragDatum> istRenten = new ListJN<BetragDatum>();
                if (avsszenario != null)
                    istRenten = avsszenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
               
                // Second run: the same settings plus the actual net pensions of the implemented
                // products, giving the gap after implementation.
                IInputVersorgungsluecke inputNachProdukt = new InputVersorgungsluecke(
                    Kunde,
                    Rententyp.AltersRente,
                    avsszenario.getVersorgungsluecke().getDynamisierung(),
                    avsszenario.getVersorgungsluecke().getProduktVariante(),
                    istRenten,
                    null);
                VersorgungslueckeService nachService = new VersorgungslueckeService(inputNachProdukt);
                IOutputVersorgungsluecke outputNachProdukte = nachService.getOutputVersorgungsluecke();

                // The coverage uses the baseline capital need and the pre-check capital need of
                // the after-products run.
                this.setGroupBedarfsdeckung(outputVorProdukte.getNoetigerKapitalbedarfAltersversorgungsLuecke(), outputNachProdukte.getNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung());
                this.setGroupProduktauswahl(istRenten, outputVorProdukte, outputNachProdukte);
                this.ultraTabControl1.Visible = true;
                this.grpProduktauswahl.Visible = true;
                this.grpInfoKeinProduktAusgewaehlt.Visible = false;
            }
            // The detail tab caption depends on the consultation mode. The index "uTabDetails" is
            // the tab Key set in the designer.
            if (((ZenveLin)Kunde.getSzenario()).getBeratungsauswahl() == eBeratungsauswahl.umsetzung)
            {
                this.uTabCtrlProdukte.Tabs["uTabDetails"].Text = "Produktanalysen, Volatium, Infos";

                // The info box appears only in implementation mode. firstStart is cleared even
                // when every question was answered, so the check runs only once.
                if (firstStart == true)
                {
                    if (((ZenveLin)Kunde.getSzenario()).getProduktempfehlung().isAlleFragenBeantwortet() == false)
                    {  
                        openInfoBox("InfoAuswahlUnvollstaendigeProduktempfehlung", "Produktempfehlung unvollständig", "Produktempfehlung unvollständig");
                    }
                  
                    firstStart = false;
                }
            }
            else
            {
                this.uTabCtrlProdukte.Tabs["uTabDetails"].Text = "Produktanalysen, Infos";
            }
            // The overview and detail controls get the product list in both branches, including
            // when it is empty.
            this.belmeRel1.setData(umgesetzteProdukte, avsszenario.getProduktauswahl(), ((ZenveLin)Kunde.getSzenario()).getBeratungsauswahl()
            , false, this.baseController, ((ZenveLin)Kunde.getSzenario()).getProduktlinie());
            this.belmeRelDetail1.SetData(umgesetzteProdukte, avsszenario.getProduktauswahl(), ((ZenveLin)Kunde.getSzenario()).getBeratungsauswahl()
            , false, this.baseController, ((ZenveLin)Kunde.getSzenario()).getProduktlinie());
            this.tabelleVersorgungslueckeNachUmsetzung1.setData(false, true);
            checkValidation();
            updating = false;
        }

        /// <summary>
        /// Writes the computed coverage into the read-only percentage field. In the designer that
        /// field has MaxValue 100 and the mask nnn.nn%.
        /// </summary>
        private void setGroupBedarfsdeckung(decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach)
        {
            // Deckungsquote der Versorgungslücke ermitteln und in Prozent angeben.
            decimal deckungAltersversorgungsLueckeNachUmsetzungProzent = VersorgungslueckeUtil.getDeckungAltersversorgungsLueckeNachUmsetzungProzent(
                noetigerKapitalbedarfAltersversorgungsLuecke,
                noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach);
            this.neOffeneAltersversorgungsLueckeNachUmsetzungProzent.Value = deckungAltersversorgungsLueckeNachUmsetzungProzent;
        }

        /// <summary>
        /// Builds a new chart object from the scenario's gap-after-implementation table, replaces
        /// the chart's Chart with it, and refreshes the display.
        /// </summary>
        private void setGroupProduktauswahl(IListJN<BetragDatum> istRenten, IOutputVersorgungsluecke outputVersorgungsluecke, IOutputVersorgungsluecke outputVersorgungslueckeNach)
        {
            IListJN<VersorgungsLueckeNachUmsetzung> tabelle = avsszenario.getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();
            
            chartProdukteRentenleistungen.Chart = ChartFactory.createVersorgungslueckeNachUmsetzungChart(tabelle);
            chartProdukteRentenleistungen.Refresh();
        }

        /// <summary>
        /// AbstractionLevel-Methode: Freigabe aller verwendeten Ressourcen
        /// </summary>
        /// <param name="disposing">Gibt an, ob die Methode vom Anwender explizit aufgerufen wurde (true) oder durch den Garbage Collector (false).</param>
        protected override void Dispose(bool disposing)
        {
            // Besides the designer container, it disposes the binding source and the three custom
            // data controls by hand when disposing is true.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            if (disposing)
            {
                this.bindingProdukteRentenleistung.Dispose();
                this.belmeRel1.Dispose();
                this.belmeRelDetail1.Dispose();
                this.tabelleVersorgungslueckeNachUmsetzung1.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Benutzeraktionsmethoden

        /// <summary>
        /// Druckt die Tabelle der VersorgungslueckeNachUmsetzung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void button1_Click(object sender, EventArgs e)
        {
            // The report is identified by this name. A fresh object is built on each click.
            AuswertungDataObjekt ado = new AuswertungDataObjekt();
            ado.setName("VERSORGUNGSLUECKE_NACHUMSETZUNG");

            DokumentenAnsichtDOC drucken = new DokumentenAnsichtDOC(
                "Versorgungslücke nach Umsetzung",
                new TXTextGenReportVersorgungssituation(ado, 12, null),
                true,
                false);
            // The cover-page variant and chart colour in the shared print settings are taken from
            // the user configuration before the dialog opens.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // The file name is made as Name_Vorname_title_calculation date, using the customer's
            // surname and first name and the calculation date from the application context.
            drucken.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_" + "Versorgungslücke nach Umsetzung" + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            drucken.ShowDialog(this);
        }

        /// <summary>
        /// Öffnet die Auswahl der umgesetzten Produkte zur Beitragserfassung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            // The selection dialog lists the implemented products. It is disposed right after
            // closing, and its chosen item is read further down.
            Beitragserfassung be = new Beitragserfassung(avsszenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList());
            DialogResult beDr = be.ShowDialog(this);
            be.Dispose();
            // If the dialog is cancelled, the method returns before suspending, so no refresh
            // happens.
            if (beDr != DialogResult.OK)
            {
                return;
            }

            // Refresh is suspended while an entry dialog edits the product, and ResumeUpdate(true)
            // at the end runs a single DataUpdated.
            this.SuspendUpdate();
            ZenveLin zenveLin = (ZenveLin)Kunde.getSzenario();
            // The entry dialog is chosen by the runtime type of the chosen product. The Riester
            // dialog gets only the product, the three company-pension types share ErfassungBAV,
            // and any other type goes to the private-pension dialog, which also gets the product
            // line.
            if (be.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
            {
                ErfassungRiester er = new ErfassungRiester((VersorgungsWegRiester)be.getVersorgungswegGewaehlt());
                er.ShowDialog(this);
            }
            else if (be.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge
                || be.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse
                || be.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage)
            {

                ErfassungBAV er = new ErfassungBAV(
                    be.getVersorgungswegGewaehlt(), zenveLin.getBeratungsauswahl());
                er.ShowDialog(this);
            }
            else if (be.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                ErfassungBasisrente er = new ErfassungBasisrente(
                    be.getVersorgungswegGewaehlt(), zenveLin.getBeratungsauswahl());
                er.ShowDialog(this);
            }
            else
            {
                ErfassungPrivateRente er = new ErfassungPrivateRente(
                    be.getVersorgungswegGewaehlt(), zenveLin.getBeratungsauswahl(), zenveLin.getProduktlinie());
                er.ShowDialog(this);
            }
            // Runs whatever the entry dialog returned, so the view always refreshes after a
            // product was chosen.
            this.ResumeUpdate(true);
        }

        #endregion

    }
}
