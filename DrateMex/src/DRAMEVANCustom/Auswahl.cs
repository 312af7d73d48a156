/*
 * Shows the product-selection screen for the customer's current scenario. Each DataUpdated call
 * reads the scenario from Kunde and either shows the "no product selected" hint or the selection
 * and analysis groups. In the second case it fills both product tabs, the bar chart, the legend
 * and the growth-rate combo. User actions write back into the scenario, or open entry dialogs, and
 * then call DataUpdated again. The shared updating flag guards this loop: while it is true,
 * DataUpdated and the growth-rate handler return at once. That stops the ValueChanged events
 * raised while the combos are being refilled from re-entering the refresh.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Interfaces;
using Common_UI.ApplicationFrames;
using EvnoTo.Model.SzenarioDaten;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Base.Charting;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Base.Types.Charting.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_UI;
using DrateMex.ApplicationFrames;
using DrateMex.ApplicationFrames.Beitragserfassung;
using DrateMex.Common;

namespace DrateMex.DRAMEVANCustom
{
    public partial class Auswahl : UIBasis, IUpdateableControl
    {
        /// <summary>
        /// Cached from Kunde at each DataUpdated. The event handlers read this cached copy, so they
        /// only see a scenario after the first refresh that found one.
        /// </summary>
        private ZenveLin szenario;
        /// <summary>
        /// Re-entrancy guard, set during a refresh, during the contribution dialogs, or by a caller
        /// through SuspendUpdate. DataUpdated and cbWertentwicklung_SelectedIndexChanged return
        /// while it is true.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Cleared only in the BEDARFSDECKUNG branch of DataUpdated, so the
        /// incomplete-recommendation info box appears at most once per instance, on the first
        /// refresh in that mode.
        /// </summary>
        private bool firstStart = true;

        public Auswahl()
        {
            InitializeComponent();

            setVisualStyle();
            registerKeyEventHandler(this);

            // Every Produktvergleichsauswahl value with its text goes into the binding. The combo
            // shows Value and returns Key, so cbProduktauswahl.Value is the enum itself.
            foreach (KeyValuePairJN<Enum, String> keyValue in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
            {
                bindingProduktauswahl.Add(keyValue);
            }

            infoWertentwicklung.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
        }

        public void SuspendUpdate()
        {
            updating = true;
        }

        /// <summary>
        /// Clears the guard before refreshing; otherwise the DataUpdated call below would return
        /// immediately.
        /// </summary>
        public void ResumeUpdate(bool doUpdate)
        {
            updating = false;
            if (doUpdate)
            {
                DataUpdated();
            }
        }

        public override void DataUpdated()
        {
            // Returning while updating is true also absorbs the ValueChanged events that the combo
            // assignments further down raise.
            if (updating || base.Kunde.getSzenario() == null)
                return;

            SuspendLayout();
            // Set before any control is touched, so that handlers fired by the assignments below
            // hit the guard instead of starting a second refresh.
            updating = true;
            // A direct cast, so a scenario that is not a ZenveLin throws an InvalidCastException
            // here.
            szenario = (ZenveLin)(base.Kunde.getSzenario());

            if (szenario.getBeratungsauswahl() == eBeratungsauswahl.BEDARFSDECKUNG)
            {
                // The tab is looked up by the Key "uTabDetails" assigned in InitializeComponent.
                this.uTabCtrlProdukte.Tabs["uTabDetails"].Text = "Produktanalysen, Volatium, Infos";

                 if (firstStart)
                 {
                    if (!szenario.getProduktempfehlung().isAlleFragenBeantwortet())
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

            // With no product selected, only the hint group is visible, and the tabs and chart
            // keep their previous data.
            if (!szenario.getEmpfehlungRentenProdukte().isEinRentenProduktSelektiert())
            {
                this.grpDetailanalyse.Visible = false;
                this.grpProduktauswahl.Visible = false;
                this.grpInfoKeinProduktAusgewaehlt.Visible = true;
            }
            else
            {
                // This assignment raises ValueChanged. The handler writes the same value back, and
                // its DataUpdated call returns because updating is true.
                cbProduktauswahl.Value = szenario.getProduktauswahl();
                this.grpInfoKeinProduktAusgewaehlt.Visible = false;
                this.grpDetailanalyse.Visible = true;
                this.grpProduktauswahl.Visible = true;

                if (szenario.getBeratungsauswahl() == eBeratungsauswahl.BEDARFSDECKUNG)
                {
                    lblErgebnisAnlagewuensche.Text = "Ergebnis Produktempfehlung";

                    // The colour legend appears only when every question is answered.
                    // BEDARFSDECKUNG checks the product recommendation questionnaire.
                    if (szenario.getProduktempfehlung().isAlleFragenBeantwortet())
                    {
                        pcbUngeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenRot.png");
                        pcbBedingtGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenGelb.png");
                        pcbGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenGruen.png");
                        pnlAnlageLegende.Visible = true;
                    }
                    else
                    {
                        pnlAnlageLegende.Visible = false;
                    }
                }
                else
                {
                    lblErgebnisAnlagewuensche.Text = "Ergebnis Anlagewünsche";

                    // Every other mode checks the Anlagewuensche questionnaire instead.
                    if (szenario.getAnlagewuensche().isAlleFragenBeantwortet())
                    {
                        pcbUngeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenRot.png");
                        pcbBedingtGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenGelb.png");
                        pcbGeeignet.Image = Common_Core.Util.ResourceHelper.getResourceImage("KastenGruen.png");
                        pnlAnlageLegende.Visible = true;
                    }
                    else
                    {
                        pnlAnlageLegende.Visible = false;
                    }
                }

                // Cleanup is turned off only for a recommendation that is not dirty. Both flags
                // are set back to true at the end of the refresh.
                if (!szenario.getEmpfehlungRentenProdukte().isDirty())
                {
                    szenario.getEmpfehlungRentenProdukte().setNeedCleanup(false);
                }

                // Both tab controls receive the same product list, selection, mode and product
                // line.
                belmeRel1.setData(
                    szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(),
                    szenario.getProduktauswahl(),
                    szenario.getBeratungsauswahl(), true, baseController, szenario.getProduktlinie());

                belmeRelDetail1.SetData(
                    szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(),
                    szenario.getProduktauswahl(),
                    szenario.getBeratungsauswahl(), true, baseController, szenario.getProduktlinie());

                setGroupBedarfsdeckung();
                setGroupProduktauswahl();
            }

            #region Wertentwicklung

            // Rebuilt on every refresh, even when no product is selected, as four fixed text
            // items.
            cbWertentwicklung.Items.Clear();
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("1 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("4 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("6 %"));
            cbWertentwicklung.Items.Add(new Infragistics.Win.ValueListItem("8 %"));

            // The "0.# %" format multiplies by 100, so a stored 0.04 becomes "4 %" and selects the
            // matching item.
            cbWertentwicklung.Value = (szenario).getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");
            #endregion

            //Prüfungs- und Fehlerbehandlung
            checkValidation();

            // Runs after every control has read its data.
            szenario.getVersorgungsluecke().setNeedCleanup(true);
            szenario.getEmpfehlungRentenProdukte().setNeedCleanup(true);
            updating = false;
            ResumeLayout(false);
        }

        /// <summary>
        /// Shows the growth-rate label, info button and combo only in BEDARFSDECKUNG mode.
        /// </summary>
        private void setGroupBedarfsdeckung()
        {
            if (szenario.getBeratungsauswahl() != eBeratungsauswahl.BEDARFSDECKUNG)
            {
                this.infoWertentwicklung.Visible = false;
                this.cbWertentwicklung.Visible = false;
                this.label6.Visible = false;
            }
            else
            {
                this.infoWertentwicklung.Visible = true;
                this.cbWertentwicklung.Visible = true;
                this.label6.Visible = true;
            }
        }

        protected void setGroupProduktauswahl()
        {
            // Builds one chart bar per pension product, in the order of the product list.
            EvraRia.Collection.Interfaces.IListJN<IChartNettoRenditeAuswahlItem> bars = new EvraRia.Collection.ListJN<IChartNettoRenditeAuswahlItem>();

            IChartNettoRenditeAuswahlItem bar;
            foreach (VersorgungswegRente leistung in szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList())
            {
                bar = leistung;
                if (szenario.Beratungsauswahl == eBeratungsauswahl.BEDARFSDECKUNG)
                {
                    // Only in BEDARFSDECKUNG mode does each product get the suitability the
                    // recommendation assigns to its pension type before it becomes a bar.
                    bar.setEignung(szenario.getProduktempfehlung().getEignung(leistung.getRententyp()));
                }
                bars.add(bar);
            }

            // The current selection decides what the chart compares; setChart then renders the
            // bars passed in here.
            cylinderColumnChart3DNettoRendite1.setData(bars, false, szenario.getProduktauswahl());
            cylinderColumnChart3DNettoRendite1.setChart();
        }

        private void btnProduktanalyse_Click(object sender, EventArgs e)
        {
            // The analysis dialog gets the pension products and an empty capital list. It is modal
            // and is disposed once it closes.
            DetailAnalyseRentenprodukte screen = new DetailAnalyseRentenprodukte(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList(), new ListJN<VersorgungswegKapital>());
            screen.ShowDialog(this);
            screen.Dispose();
        }

        private void Auswahl_Load(object sender, EventArgs e)
        {
            // Gives the analysis button the initial focus when the control loads.
            ActiveControl = btnProduktanalyse;
        }

        private void btnBeitragsErfassung_Click(object sender, EventArgs e)
        {
            Beitragserfassung erfassung = new Beitragserfassung(szenario.getEmpfehlungRentenProdukte().getRentenprodukteAsList());
            DialogResult dialogResult = erfassung.ShowDialog(this);
            erfassung.Dispose();
            // Only an OK from the selection dialog leads on to the detail entry dialog.
            if (dialogResult != DialogResult.OK)
            {
                return;
            }

            // Suspending keeps DataUpdated from running while the entry dialog changes the chosen
            // path. ResumeUpdate(true) then refreshes once at the end.
            this.SuspendUpdate();

            ZenveLin sAV = (ZenveLin)base.Kunde.getSzenario();

            // The dialog is picked by the runtime type of the chosen path. The five
            // company-pension types share ErfassungBAV, and any other type falls through to the
            // private-pension dialog, which also receives the product line.
            if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegRiester)
            {
                ErfassungRiester dialog = new ErfassungRiester((VersorgungsWegRiester)erfassung.getVersorgungswegGewaehlt());
                dialog.ShowDialog(this);
            }
            else if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBetrieblicheAltersVorsorge
                || erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVUnterstuetzungskasse
                || erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionskasse
                || erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVPensionsfonds
                || erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBAVDirektzusage)
            {
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBAV dialog = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBAV(erfassung.getVersorgungswegGewaehlt(), sAV.getBeratungsauswahl());
                dialog.ShowDialog(this);
            }
            else if (erfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
            {
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente dialog = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente(erfassung.getVersorgungswegGewaehlt(), sAV.getBeratungsauswahl());
                dialog.ShowDialog(this);
            }
            else
            {
                DrateMex.ApplicationFrames.Beitragserfassung.ErfassungPrivateRente dialog = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungPrivateRente(erfassung.getVersorgungswegGewaehlt(), sAV.getBeratungsauswahl(), sAV.getProduktlinie());
                dialog.ShowDialog(this);
            }

            this.ResumeUpdate(true);
        }

        /// <summary>
        /// Releases the unmanaged resources used by the Control and its child controls and optionally releases the managed resources.
        /// </summary>
        /// <param name="disposing"> true to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing)
        {
            // Disposes the designer's components container, then the binding source and both
            // product controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            if (disposing)
            {
                bindingProdukteRentenleistung.Dispose();
                belmeRel1.Dispose();
                belmeRelDetail1.Dispose();

            }
            base.Dispose(disposing);
        }

        private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // Example: "4 %" becomes "4 ", which parses to 4 and returns 0.04.
            decimal neu = ConvertToDecimal(cbWertentwicklung.Value.ToString());
            VersorgungsLueckeVALBEREL vorgabe = (VersorgungsLueckeVALBEREL)szenario.getVersorgungsluecke();
            // The old rate is read before the setters below overwrite it, so the change check
            // still has the previous value.
            decimal old = ((EvnoTo.Common.IF.IWertentwicklung)szenario).getWertentwicklung().getWertentwicklungAllgemein();
            vorgabe.getWertentwicklung().setWertentwicklungAllgemeinOhneChange(neu);
            ((EvnoTo.Common.IF.IWertentwicklung)szenario).getWertentwicklung().setWertentwicklungAllgemein(neu);

            // The dirty flags are set only on a real change, which spares the recalculation when
            // the same rate is chosen again.
            if (old != neu)
            {
                szenario.getVersorgungsluecke().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage().setDirty(true);
                szenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente().setDirty(true);
            }

            // The guard is false here, so this runs a full refresh.
            this.DataUpdated();
        }

        private decimal ConvertToDecimal(string s)
        {
            decimal d;
            // Parsing uses the current culture. A failed parse leaves d at 0, so the method
            // returns 0 and does not throw.
            decimal.TryParse(s.Replace("%", string.Empty), out d);
            return d / 100;
        }

        private void infoWertentwicklung_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null value leaves the selection unchanged, but the refresh below still runs.
            if (cbProduktauswahl.Value != null)
                szenario.setProduktauswahl((Produktvergleichsauswahl)cbProduktauswahl.Value);
            this.DataUpdated();
        }

        private void btnInfoProduktauswahl_Click(object sender, EventArgs e)
        {
            // WIRKUNGSGRAD gets its own info text; every other selection gets the after-tax return
            // text.
            if (szenario.getProduktauswahl() == Produktvergleichsauswahl.WIRKUNGSGRAD)
            {
                openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
            }
            else
            {
                openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
            }
        }

        private void infoHinweis_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAuswahlNoetigerMaximalerSparbeitrag", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung", "Nötiger/maximaler Sparbeitrag zur Bedarfsdeckung");
        }

        private void detailButtonGNRIllustration_Click(object sender, EventArgs e)
        {
            // Opens the report for the current customer with this control as owner.
            GNRIllustrationUIProvider.ShowReport(base.Kunde, this);
        }

        private void calcBeitragsvorgabeEcht_Click(object sender, EventArgs e)
        {
            var plichtversorgung = false;

            // Holding the guard while the dialog is open makes any refresh triggered in that time
            // return at once.
            updating = true;
            var cf = new BeitragsvorgabeEcht();

            var dr = cf.ShowDialog();
            if (dr == DialogResult.OK)
                plichtversorgung = true;

            updating = false;

            // Only an OK result refreshes the screen, with a wait cursor shown during the
            // recalculation.
            if (plichtversorgung)
            {
                this.Cursor = Cursors.WaitCursor;
                DataUpdated();
                this.Cursor = Cursors.Default;
            }
        }
    }
}
