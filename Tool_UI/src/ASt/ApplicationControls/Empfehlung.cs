/*
 * Builds the recommendation page that sets a pension product path against a fund path for the
 * current customer's scenario, showing a comparison control and a value chart. The constructor
 * creates the controls and fills four binding lists from enum/text pairs. fillGUI then reads the
 * scenario from Kunde, writes defaults and forced choices back into it, sets the combos, switches
 * the panels, and rebuilds the comparison and the chart. The combo handlers store the user's
 * choice in the scenario, and most of them call DataUpdated to refill and validate, with the
 * updating flag blocking re-entry. getVersorgungswege picks the compared pair of paths for the
 * chart and for both analysis dialogs.
 */
using Infragistics.Win.UltraWinEditors;
using Common_Base_Calc.Types.Enums;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Tool_UI.ASt.ApplicationFrames;
using Common_Base.Enums;
using Tool_Core.ASt.Model.SzenarioDaten;
using Infragistics.Win.UltraWinTabControl;
using Steema.TeeChart;
using Common_Base.Charting.ChartUtil;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Infragistics.Win;

using Infragistics.Win.UltraWinChart;

namespace Tool_UI.ASt.ApplicationControls
{
    /// <summary>
    /// Empfehlung
    /// </summary>
    public class Empfehlung : UIBasis
    {
        #region attributes

        /// <summary>
        /// Cached cast of Kunde.getSzenario(). It is assigned only in fillGUI, and the event
        /// handlers and getVersorgungswege read it, so they rely on a fill that has already run.
        /// </summary>
        private AStRechnerSzenario szenario;
        /// <summary>
        /// True only while the body of fillGUI runs. Nested fillGUI calls made during that time
        /// return at once.
        /// </summary>
        private bool updating = false;

        #endregion


        #region ui
        /// <summary>
        /// Container passed to the four BindingSource constructors in InitializeComponent. Dispose
        /// releases it together with them.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private DetailButton btnDetailanalysen;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel lblHoechstbeitragBasisrente;
        public DetailButton btnHoechstbeitragBasisrente;
        private Infragistics.Win.Misc.UltraLabel lblAuszahlung;
        protected DetailButton btnBreakEven;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktvariante;
        protected Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        /// <summary>
        /// Its setData is called near the end of every fill, after the enabled state and visible
        /// panel have been set.
        /// </summary>
        protected ASt.CustomControls.ProduktvergleichASt produktvergleichASt1;
        protected Infragistics.Win.Misc.UltraGroupBox grpVorgaben;
        protected Infragistics.Win.Misc.UltraLabel lblAnzahlFondswechsel;
        public Infragistics.Win.Misc.UltraLabel lblRentenprodukt;
        protected UltraComboEditor cbAnzahlfondswechsel;
        protected Infragistics.Win.Misc.UltraGroupBox grpDetailinformationen;
        public Infragistics.Win.Misc.UltraGroupBox groupBox1;
        /// <summary>
        /// Its Chart property is replaced with a new instance on every setCharts call.
        /// </summary>
        public TChart tChart1;
        public Infragistics.Win.Misc.UltraLabel lblProduktvergleich;
        protected CalcButton calcInflation;
        protected CalcButton btnErfassungFondswechsel;
        protected InfoButton btnInfoWirkungsgrad;
        public UltraComboEditor cbRentenprodukt;
        public Common_UI.Components.Input.CurrencyInput neHoechstbeitragBasisrente;
        public Infragistics.Win.Misc.UltraPanel pnlHoechstbeitrag;
        /// <summary>
        /// Hidden in InitializeComponent, together with lblProduktvergleich, btnInfoWirkungsgrad
        /// and calcInflation. Its value is set from the scenario after fillGUI forces NETTORENDITE.
        /// </summary>
        public UltraComboEditor cbProduktauswahl;
        public UltraComboEditor cbAuszahlung;
        public Infragistics.Win.Misc.UltraPanel pnlAuszahlung;
        /// <summary>
        /// The four binding sources are typed as KeyValuePairJN&lt;Enum, string&gt; in
        /// InitializeComponent and are filled once in customInitialization.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingRentenprodukt;
        private System.Windows.Forms.BindingSource bindingProduktvariante;
        private System.Windows.Forms.BindingSource bindingProduktauswahl;
        private System.Windows.Forms.BindingSource bindingAuszahlung;
        #endregion

        #region constructors

        /// <summary>
        /// Initializes a new instance of the <see cref="Empfehlung"/> class.
        /// </summary>
        public Empfehlung()
            : base()
        {
            
            // Must run first, because customInitialization adds items to binding sources that
            // InitializeComponent creates.
            InitializeComponent();

            customInitialization();
            setVisualStyle();
            registerKeyEventHandler(this);

        }

        #endregion

        #region methods

        /// <summary>
        /// Initialisiert die Steuerelemente.
        /// </summary>
        private void customInitialization()
        {

            // In the designer there is no application context and no enum data, so the binding
            // lists are left empty.
            if (this.DesignMode)
                return;

            // Without an application context the enum text provider is not queried. The combos
            // then have no entries to choose from.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            // The four binding lists are filled once per instance from the enum/text pairs. The
            // combos bind Key as value and Value as display text.
            foreach (var el in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Rentenprodukt)))
                this.bindingRentenprodukt.Add(el);

            foreach (var el in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(ProduktVariante)))
                this.bindingProduktvariante.Add(el);

            foreach (var el in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Auszahlungsart)))
                this.bindingAuszahlung.Add(el);

            foreach (var el in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
                this.bindingProduktauswahl.Add(el);
            
        }

        /// <summary>
        /// Wenn Daten extern aktualisiert wurden, muss auf das Control die Methode DataUpdated aufgerufen werden,
        /// damit Änderungen erkannt und die GUI darauf reagieren kann.
        /// </summary>
        public override void DataUpdated()
        {
            // The form is filled before validation, so validation sees the values just written to
            // the controls.
            this.fillGUI();
            this.checkValidation();
        }


        //füllt die GUI, aber ohne validation zu tätigen - nur zum befüllen. Wird für eine Validation im OK-Button des Formulars benötigt
        public void fillGUI()
        {


            // Setting the combo values below raises their ValueChanged handlers, which call
            // DataUpdated and so fillGUI again. The updating flag turns those nested calls into
            // no-ops until the whole form has been filled once.
            if (this.updating || this.Kunde == null)
                return;

            // Set before the first combo assignment. Each ValueChanged handler that calls
            // DataUpdated still runs checkValidation, but its fillGUI call ends at the guard
            // above.
            this.updating = true;

            // Fetched again on every fill, so a scenario object replaced on Kunde is picked up.
            // The cast requires the scenario to be an AStRechnerSzenario.
            szenario = (AStRechnerSzenario)this.Kunde.getSzenario();

            #region Produktvergleich mittels
            
            // aktuell nicht zur Auswahl

            szenario.setProduktauswahl(Produktvergleichsauswahl.NETTORENDITE);

            // The handler raised by this assignment writes the same NETTORENDITE value back, and
            // its DataUpdated call ends at the guard.
            this.cbProduktauswahl.Value = szenario.getProduktauswahl();
            #endregion

            #region Produktvariante Werte - default == Fondslösung
            //abfangen falls noch nicht initialisiert versicherungsbeginn
            if (szenario.getVersorgungsluecke().isProduktVarianteIsDefault())
            {
                // FONDSLOESUNG is paired with Anlageform FONDS, the same pairing that
                // cbProduktvariante_SelectedIndexChanged uses for non-ABSICHERUNG variants.
                szenario.getVersorgungsluecke().setProduktVariante(ProduktVariante.FONDSLOESUNG);
                // Clearing the default flag makes this branch run once per scenario. Later fills
                // keep whatever variant the user chose.
                szenario.getVersorgungsluecke().setProduktVarianteIsDefault(false);
                szenario.getVersorgungsluecke().setAnlageform(Anlageform.FONDS);
            }

            #endregion

            // The year is written into the label by replacing the <varJahr> token. Once replaced,
            // the token is gone, so later calls leave the text as it is.
            this.lblHoechstbeitragBasisrente.Text = this.lblHoechstbeitragBasisrente.Text.Replace(
                @"<varJahr>",
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear().ToString());

            // The displayed maximum is evaluated for the Basisrente path's insurance start, the
            // same year shown in the label.
            this.neHoechstbeitragBasisrente.Value = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getSparleistungMaximalFoerderbarBasisrente(
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI());

            // If the retirement age lies below the earliest subsidised start age for the
            // Basisrente, the product is forced to MINDEST and the user can no longer choose it.
            // This has to run before the combo value is set on the next line so that the combo
            // shows the forced product.
            if (this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) <
                this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {

                // The forced product is written into the scenario, not only into the combo, so
                // getVersorgungswege and the panel switch below also see MINDEST.
                szenario.setSelectedRentenprodukt(Rentenprodukt.MINDEST);
                this.cbRentenprodukt.Enabled = false;

            }
            else
            {
                // Re-enabling does not restore an earlier product. The scenario keeps MINDEST
                // until the user picks another product.
                this.cbRentenprodukt.Enabled = true;
            }
            // Raises cbRentenprodukt_SelectedIndexChanged, which stores the same product again.
            // That does nothing more while updating is true.
            this.cbRentenprodukt.Value = szenario.getSelectedRentenprodukt();


            // These two assignments also raise their handlers. The variant handler rewrites the
            // variant and Anlageform pair, and the payout handler's DataUpdated call ends at the
            // guard.
            this.cbProduktvariante.Value = szenario.getVersorgungsluecke().getProduktVariante();
            this.cbAuszahlung.Value = szenario.getAuszahlungsart();


            // The item list is rebuilt on every fill because the number of possible switches comes
            // from the scenario and can differ between fills.
            this.cbAnzahlfondswechsel.Items.Clear();
            // The bound is inclusive and starts at 0, so "no switch" is always selectable and
            // there are getAnzahlMoeglicheFondswechsel + 1 entries.
            for (int i = 0; i <= szenario.getAnzahlMoeglicheFondswechsel(); i++)
            {
                // The items are boxed ints, and cbAnzahlfondswechsel_SelectedIndexChanged unboxes
                // the selected one with an (int) cast.
                this.cbAnzahlfondswechsel.Items.Add(i);
             }

            // Clamp the stored switch count to the highest entry offered. If
            // getAnzahlMoeglicheFondswechsel returns 3, the items are 0..3 (Count 4), so a stored
            // 5 becomes 3 before it is shown.
            if (szenario.getAnzahlFondswechsel() > this.cbAnzahlfondswechsel.Items.Count - 1)
                szenario.setAnzahlFondswechsel(this.cbAnzahlfondswechsel.Items.Count - 1);

            // Raises cbAnzahlfondswechsel_SelectedIndexChanged, which stores the value that has
            // just been clamped.
            this.cbAnzahlfondswechsel.Value = szenario.getAnzahlFondswechsel();

            // Both panels share one location inside the group box. Exactly one is visible: the
            // maximum contribution for Basisrente, the payout type otherwise.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                // Depends on the product after the possible MINDEST override above. A forced
                // MINDEST therefore always shows the payout panel.
                this.pnlHoechstbeitrag.Visible = true;
                this.pnlAuszahlung.Visible = false;
            }
            else
            {
                this.pnlHoechstbeitrag.Visible = false;
                this.pnlAuszahlung.Visible = true;
            }


            // Produktvergleich - muss nach EnabledStatus ausgeführt werden, da Warnungen etwas zu
            // anderem führen könnten... - so funktioniert es!
            this.produktvergleichASt1.setData();

            // The chart is rebuilt after the comparison data is set, and it uses the szenario
            // fetched above, so it must stay inside this guarded block.
            this.setCharts();

            // Reset only after setData and setCharts, so any nested fill they trigger also returns
            // early.
            this.updating = false;
        }


        #region events

        /// <summary>
        /// Combines the pension path's yearly series with the fund path's capital before final tax
        /// and its total tax burden, and passes both products' data to
        /// ChartFactory.createAStVergleichChart. It reads szenario and is called only from fillGUI.
        /// </summary>
        private void setCharts()
        {

            VersorgungswegFondswechsel kapital;
            VersorgungswegRente rente;

            // Called with false, so in capital payout the pension side is the capital variant of
            // the classic pension. The third branch relies on this.
            this.getVersorgungswege(out kapital, out rente, false);

            // The Basisrente and pension-phase branches build the same series from the yearly
            // capital values. Only the capital-phase branch differs and adds a fourth series.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                //Liste der Verlaufswerte
                IListJN<BetragDatum> listVerlaufswerte = new ListJN<BetragDatum>();

                //Verlaufswerte ermitteln, in Liste speichern
                for (int i = 0; i < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().size(); i++)
                {
                    // Each yearly entry becomes one BetragDatum of amount and year, in list order.
                    // If the path has no yearly entries, the series is empty.
                    BetragDatum datum = new BetragDatum(rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getKapitalwert(), rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getJahr());
                    listVerlaufswerte.add(datum);
                }

                // An empty list is passed for the fourth series, the pension side's tax burden,
                // because it is only charted for capital payout.
                this.tChart1.Chart = ChartFactory.createAStVergleichChart(listVerlaufswerte, kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), new ListJN<BetragDatum>(), rente.getProdukt(), kapital.getProdukt());

            }
            else if (szenario.getAuszahlungsart() == Auszahlungsart.RENTENPHASE)
            {
                // The code is the same as the Basisrente branch. Only the path that
                // getVersorgungswege chose differs, here the classic pension path.
                IListJN<BetragDatum> listVerlaufswerte = new ListJN<BetragDatum>();

                //Verlaufswerte ermitteln, in Liste speichern
                for (int i = 0; i < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().size(); i++)
                {
                    BetragDatum datum = new BetragDatum(rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getKapitalwert(), rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(i).getJahr());
                    listVerlaufswerte.add(datum);
                }
                this.tChart1.Chart = ChartFactory.createAStVergleichChart(listVerlaufswerte, kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), new ListJN<BetragDatum>(), rente.getProdukt(), kapital.getProdukt());

            }
            else // Auszahlungsart == Kapitalphase
            {
                // This branch reads the yearly values before the final tax deduction, not the
                // plain yearly capital values used by the other two branches.
                IListJN<BetragDatum> listVerlaufswerte = new ListJN<BetragDatum>();

                //Verlaufswerte ermitteln, in Liste speichern
                for (int i = 0; i < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size(); i++)
                {
                    // The last point of the capital-payout series is not taken from the yearly
                    // list. It carries the value at the start year of the pension and is plotted
                    // at the final year, the end of the insurance term.
                    if (i == rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size() - 1)
                    {
                        //Jahr in Klammern (11) entspricht Versicherungsende
                        int datumDesVversicherungsendes = rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(i).getJahr();
                        // With 11 yearly entries, indexes 0 to 9 take their own pre-tax value, and
                        // index 10 keeps its year but takes getKapitalwertRentenBeginnJahr as its
                        // amount.
                        decimal ende = rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();

                        BetragDatum datum = new BetragDatum(ende, datumDesVversicherungsendes);
                        listVerlaufswerte.add(datum);

                    }
                    else
                    {
                        int datum = rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(i).getJahr();
                        // The year is read first and then paired with the pre-tax value of the
                        // same entry.
                        BetragDatum listDatum = new BetragDatum(rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(i).getKapitalwert(), datum);
                        listVerlaufswerte.add(listDatum);

                    }
                }
                // This cast holds because getVersorgungswege, called with false, returns
                // getVersorgungswegKlassischeRenteKapital in exactly this branch: not Basisrente
                // and not RENTENPHASE.
                this.tChart1.Chart = ChartFactory.createAStVergleichChart(listVerlaufswerte, kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), ((VersorgungswegKlassischeRenteKapital)rente).getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), rente.getProdukt(), kapital.getProdukt());

            }

            // The chart is replaced by a new instance, so it is refreshed explicitly to redraw at
            // once.
            tChart1.Refresh();

        }

        /// <summary>
        /// Info-Maske für Basisrente aufmachen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnHoechstbeitragBasisrente_Click(object sender, EventArgs e)
        {
            // The dialog always shows the Basisrente path, whatever product is selected. The
            // button sits inside the panel that is only visible for BASISRENTE.
            InfoBasisrenteHoechstBeitrag frm = new InfoBasisrenteHoechstBeitrag(
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(),
                "InfoKuerzungsbetrag", true, "Basisrente");
            // Passing this makes the hosting form the owner of the dialog. The page is not
            // refilled after the dialog closes.
            frm.ShowDialog(this);
        }

        private void cbRentenprodukt_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value is null while the binding list is still empty or being rebound. Kunde is null
            // before a customer is loaded, and szenario is only assigned in fillGUI.
            if (this.Kunde == null || this.cbRentenprodukt.Value == null)
                return;
            
            // Value holds the Key of the bound pair, a boxed enum, so it casts straight to
            // Rentenprodukt.
            szenario.setSelectedRentenprodukt((Rentenprodukt)this.cbRentenprodukt.Value);

            // DataUpdated refills the whole form, so a product change can also switch the visible
            // panel and reset the chart.
            this.DataUpdated();
        }

        private void cbProduktvariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.Kunde == null || this.cbProduktvariante.Value == null)
                return;

            // The same variant is written into the gap object and into each path that has been
            // changed by the user.
            ProduktVariante varianteVorher = (ProduktVariante)this.cbProduktvariante.Value;
            // ABSICHERUNG maps to the Anlageform RENTENVERSICHERUNG, and every other variant maps
            // to FONDS. The same pair is written everywhere below, so the two values stay
            // consistent.
            Anlageform anlageVorher = (varianteVorher == ProduktVariante.ABSICHERUNG) ? Anlageform.RENTENVERSICHERUNG : Anlageform.FONDS;

            // The gap object is always updated. Unlike the product and payout handlers, this
            // handler does not call DataUpdated, so the chart and comparison keep their old state
            // until the next refill.
            this.szenario.getVersorgungsluecke().setProduktVariante(varianteVorher);
            this.szenario.getVersorgungsluecke().setAnlageform(anlageVorher);

            //produktVariante und Anlageform erst setzen, wenn User den Versorgungsbedarf/Startkapital eingegeben hat
            if (this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().isBeitragDurchUserGeaendert())
            {
                // Each of the three paths is checked on its own flag. A path whose contribution
                // the user has not changed keeps its previous variant and Anlageform.
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().setProduktVariante(varianteVorher);
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().setAnlageform(anlageVorher);
            }

            if (this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().isBeitragDurchUserGeaendert())
            {
                // Same rule for the classic pension path that getVersorgungswege uses for
                // pension-phase payout.
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setProduktVariante(varianteVorher);
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setAnlageform(anlageVorher);
            }

            if (this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().isBeitragDurchUserGeaendert())
            {
                // Same rule for the capital-payout path of the classic pension.
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setProduktVariante(varianteVorher);
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setAnlageform(anlageVorher);
            }

        }

        private void btnDetailanalysen_Click(object sender, EventArgs e)
        {
            VersorgungswegFondswechsel kapital;
            VersorgungswegRente rente;

            // The product analysis uses the same path pair as the chart, with kapitalgleichrente
            // false.
            this.getVersorgungswege(out kapital, out rente, false);

            // The dialog gets the pension path first and the fund path second, followed by two
            // display strings and a flag, all fixed here.
            DetailAnalyseRentenprodukteFondswechsel frm = new DetailAnalyseRentenprodukteFondswechsel(
                rente,
                kapital,
                "Rendite nach Steuer",
                " (und ggf. Sozialversicherung)",
                true);

            frm.ShowDialog(this);
        }

        /// <summary>
        /// Break-Even-Alter-Maske aufmachen
        /// 
        /// Hier geht es bender Logik und nicht nur um Darstellung! 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnBreakEven_Click(object sender, EventArgs e)
        {
            VersorgungswegFondswechsel kapital;
            VersorgungswegRente rente;

            // Passing true makes the break-even comparison always use the classic pension path,
            // even when capital payout is selected. Basisrente still takes precedence.
            this.getVersorgungswege(out kapital, out rente, true);

            // The dialog receives the classic pension path even in capital payout, because true
            // was passed above. A Basisrente selection still takes precedence.
            BreakEvenAlterMaske frm = new BreakEvenAlterMaske(rente, kapital);

            frm.ShowDialog(this);
        }

        /// <summary>
        /// Änderung der Auszahlung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbAuszahlung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.Kunde == null || this.cbAuszahlung.Value == null)
                return;
          
            // The cast works for the same reason as in the product handler: the bound Key is a
            // boxed Auszahlungsart.
            szenario.setAuszahlungsart((Auszahlungsart)this.cbAuszahlung.Value);

            // Switching between pension phase and capital phase changes which pension path
            // getVersorgungswege returns, so the chart and comparison must be rebuilt.
            this.DataUpdated();
        }

        private void cbAnzahlfondswechsel_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value is null while no item is selected, for example before the list has been
            // filled.
            if (this.cbAnzahlfondswechsel.Value == null)
                return;
            
            // Only the stored count changes here. The chart and comparison are not refilled until
            // the next DataUpdated.
            szenario.setAnzahlFondswechsel((int)this.cbAnzahlfondswechsel.Value);
        }

        /// <summary>
        /// Gibt die Versorgungswege, die gegenübergestellt werden zurück
        /// </summary>
        /// <param name="kapital"></param>
        /// <param name="rente"></param>
        private void getVersorgungswege(
            out VersorgungswegFondswechsel kapital, 
            out VersorgungswegRente rente, 
            bool kapitalgleichrente)
        {

            // Decision order: BASISRENTE wins regardless of payout or flag. Otherwise RENTENPHASE
            // or kapitalgleichrente selects the classic pension, and only the remaining case
            // selects its capital variant. For example, MINDEST with capital payout gives the
            // capital variant when the flag is false and the classic pension when it is true.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            }
            else if (szenario.getAuszahlungsart() == Auszahlungsart.RENTENPHASE || kapitalgleichrente)
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
            }
            else
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
            }

            // The fund side follows the product variant: ABSICHERUNG is compared against the bond
            // fund, every other variant against the equity fund.
            if (szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.ABSICHERUNG)
            {
                // The fund path depends only on the product variant, not on the selected product
                // or the payout type.
                kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds();
            }
            else
            {
                kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
            }
        }

        private void btnErfassungFondswechsel_Click(object sender, EventArgs e)
        {
            // The dialog is created without arguments, so the switch count stored in the scenario
            // is not passed to it. The page is not refilled after it closes.
            ErfassungFondwechsel frm = new ErfassungFondwechsel();
            frm.ShowDialog(this);
        }

        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {

            if (this.Kunde == null || this.cbProduktauswahl.Value == null)
                return;

            // The handler runs on every fill, because fillGUI sets this combo. fillGUI then forces
            // NETTORENDITE again on the next fill.
            szenario.setProduktauswahl((Produktvergleichsauswahl)this.cbProduktauswahl.Value);

            this.DataUpdated();
        }

        private void btnInfoWirkungsgrad_Click(object sender, EventArgs e)
        {
            // The info text follows the comparison mode. fillGUI always sets NETTORENDITE, so the
            // net-yield text is the one reached after a fill.
            if (szenario.getProduktauswahl() == Produktvergleichsauswahl.WIRKUNGSGRAD)
            {
                // The three arguments are a text key and two display strings. Both branches follow
                // the same pattern.
                this.openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");

            }
            else
            {
                this.openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");

            }
        }

        private void calcInflation_Click(object sender, EventArgs e)
        {
            // This dialog is also created without arguments, and the page is not refilled after it
            // closes.
            ErfassungInflation frm = new ErfassungInflation();
            frm.ShowDialog();
        }



        #endregion events

        /// <summary>
        /// components owns the binding sources created with it, so they are disposed along with
        /// this control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Runs for both disposing and finalizing calls, after the container has been released.
            base.Dispose(disposing);
        }

        #region original_code
        /// <summary>
        /// The ValueChanged events of the combos are wired to the handlers here. Every value
        /// assignment in fillGUI therefore raises them, which the updating flag absorbs.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            this.grpVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.calcInflation = new Common_UI.ButtonControls.CalcButton();
            this.btnErfassungFondswechsel = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoWirkungsgrad = new Common_UI.ButtonControls.InfoButton();
            this.pnlHoechstbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblHoechstbeitragBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.neHoechstbeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.btnHoechstbeitragBasisrente = new Common_UI.ButtonControls.DetailButton();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktauswahl = new System.Windows.Forms.BindingSource(this.components);
            this.lblProduktvergleich = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnzahlfondswechsel = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblAnzahlFondswechsel = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktvariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktvariante = new System.Windows.Forms.BindingSource(this.components);
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenprodukt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingRentenprodukt = new System.Windows.Forms.BindingSource(this.components);
            this.lblRentenprodukt = new Infragistics.Win.Misc.UltraLabel();
            this.grpDetailinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnBreakEven = new Common_UI.ButtonControls.DetailButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailanalysen = new Common_UI.ButtonControls.DetailButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.tChart1 = new Steema.TeeChart.TChart();
            this.produktvergleichASt1 = new Tool_UI.ASt.CustomControls.ProduktvergleichASt();
            this.pnlAuszahlung = new Infragistics.Win.Misc.UltraPanel();
            this.cbAuszahlung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuszahlung = new System.Windows.Forms.BindingSource(this.components);
            this.lblAuszahlung = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).BeginInit();
            this.grpVorgaben.SuspendLayout();
            this.pnlHoechstbeitrag.ClientArea.SuspendLayout();
            this.pnlHoechstbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlfondswechsel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenprodukt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRentenprodukt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).BeginInit();
            this.grpDetailinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlAuszahlung.ClientArea.SuspendLayout();
            this.pnlAuszahlung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAuszahlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuszahlung)).BeginInit();
            this.SuspendLayout();
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.pnlHoechstbeitrag);
            this.grpVorgaben.Controls.Add(this.calcInflation);
            this.grpVorgaben.Controls.Add(this.pnlAuszahlung);
            this.grpVorgaben.Controls.Add(this.btnErfassungFondswechsel);
            this.grpVorgaben.Controls.Add(this.btnInfoWirkungsgrad);
            this.grpVorgaben.Controls.Add(this.cbProduktauswahl);
            this.grpVorgaben.Controls.Add(this.lblProduktvergleich);
            this.grpVorgaben.Controls.Add(this.cbAnzahlfondswechsel);
            this.grpVorgaben.Controls.Add(this.lblAnzahlFondswechsel);
            this.grpVorgaben.Controls.Add(this.cbProduktvariante);
            this.grpVorgaben.Controls.Add(this.lblProduktvariante);
            this.grpVorgaben.Controls.Add(this.cbRentenprodukt);
            this.grpVorgaben.Controls.Add(this.lblRentenprodukt);
            this.grpVorgaben.Location = new System.Drawing.Point(22, 14);
            this.grpVorgaben.Name = "grpVorgaben";
            this.grpVorgaben.Size = new System.Drawing.Size(763, 87);
            this.grpVorgaben.TabIndex = 37;
            this.grpVorgaben.Text = "Berechnungsvorgaben";
            // 
            // calcInflation
            // 
            appearance73.BackColor = System.Drawing.Color.Blue;
            appearance73.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Appearance = appearance73;
            this.calcInflation.BackColorInternal = System.Drawing.Color.Blue;
            this.calcInflation.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Location = new System.Drawing.Point(204, 72);
            this.calcInflation.Name = "calcInflation";
            this.calcInflation.Size = new System.Drawing.Size(22, 22);
            this.calcInflation.TabIndex = 312;
            this.calcInflation.TabStop = false;
            this.calcInflation.Tag = "calcButton";
            this.calcInflation.Visible = false;
            this.calcInflation.Click += new System.EventHandler(this.calcInflation_Click);
            // 
            // btnErfassungFondswechsel
            // 
            appearance74.BackColor = System.Drawing.Color.Blue;
            appearance74.ForeColor = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.Appearance = appearance74;
            this.btnErfassungFondswechsel.BackColorInternal = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.ForeColor = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.Location = new System.Drawing.Point(612, 44);
            this.btnErfassungFondswechsel.Name = "btnErfassungFondswechsel";
            this.btnErfassungFondswechsel.Size = new System.Drawing.Size(22, 22);
            this.btnErfassungFondswechsel.TabIndex = 308;
            this.btnErfassungFondswechsel.TabStop = false;
            this.btnErfassungFondswechsel.Tag = "calcButton";
            this.btnErfassungFondswechsel.Click += new System.EventHandler(this.btnErfassungFondswechsel_Click);
            // 
            // btnInfoWirkungsgrad
            // 
            appearance75.BackColor = System.Drawing.Color.Red;
            appearance75.ForeColor = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.Appearance = appearance75;
            this.btnInfoWirkungsgrad.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.ForeColor = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.Location = new System.Drawing.Point(178, 72);
            this.btnInfoWirkungsgrad.Name = "btnInfoWirkungsgrad";
            this.btnInfoWirkungsgrad.Size = new System.Drawing.Size(22, 22);
            this.btnInfoWirkungsgrad.TabIndex = 307;
            this.btnInfoWirkungsgrad.TabStop = false;
            this.btnInfoWirkungsgrad.Tag = "infoButton";
            this.btnInfoWirkungsgrad.Visible = false;
            this.btnInfoWirkungsgrad.Click += new System.EventHandler(this.btnInfoWirkungsgrad_Click);
            // 
            // pnlHoechstbeitrag
            // 
            // 
            // pnlHoechstbeitrag.ClientArea
            // 
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.lblHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.neHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.btnHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.Location = new System.Drawing.Point(10, 44);
            this.pnlHoechstbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.pnlHoechstbeitrag.Name = "pnlHoechstbeitrag";
            this.pnlHoechstbeitrag.Size = new System.Drawing.Size(418, 22);
            this.pnlHoechstbeitrag.TabIndex = 298;
            // 
            // lblHoechstbeitragBasisrente
            // 
            this.lblHoechstbeitragBasisrente.Location = new System.Drawing.Point(0, 0);
            this.lblHoechstbeitragBasisrente.Name = "lblHoechstbeitragBasisrente";
            this.lblHoechstbeitragBasisrente.Size = new System.Drawing.Size(242, 22);
            this.lblHoechstbeitragBasisrente.TabIndex = 4;
            this.lblHoechstbeitragBasisrente.Text = "Höchstbeitrag Basisrente <varJahr>";
            // 
            // neHoechstbeitragBasisrente
            // 
            appearance76.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstbeitragBasisrente.Appearance = appearance76;
            this.neHoechstbeitragBasisrente.AutoSize = false;
            this.neHoechstbeitragBasisrente.Location = new System.Drawing.Point(298, 0);
            this.neHoechstbeitragBasisrente.Name = "neHoechstbeitragBasisrente";
            this.neHoechstbeitragBasisrente.PromptChar = ' ';
            this.neHoechstbeitragBasisrente.ReadOnly = true;
            this.neHoechstbeitragBasisrente.Size = new System.Drawing.Size(107, 22);
            this.neHoechstbeitragBasisrente.TabIndex = 5;
            this.neHoechstbeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHoechstbeitragBasisrente.TabStop = false;
            // 
            // btnHoechstbeitragBasisrente
            // 
            this.btnHoechstbeitragBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance77.BackColor = System.Drawing.Color.Green;
            appearance77.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitragBasisrente.Appearance = appearance77;
            this.btnHoechstbeitragBasisrente.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnHoechstbeitragBasisrente.ForeColor = System.Drawing.SystemColors.Control;
            appearance78.BackColor = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.HotTrackAppearance = appearance78;
            this.btnHoechstbeitragBasisrente.Location = new System.Drawing.Point(487, 0);
            this.btnHoechstbeitragBasisrente.Name = "btnHoechstbeitragBasisrente";
            appearance79.BackColor = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.PressedAppearance = appearance79;
            this.btnHoechstbeitragBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnHoechstbeitragBasisrente.TabIndex = 295;
            this.btnHoechstbeitragBasisrente.TabStop = false;
            this.btnHoechstbeitragBasisrente.Tag = "detailButton";
            this.btnHoechstbeitragBasisrente.Click += new System.EventHandler(this.btnHoechstbeitragBasisrente_Click);
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
            this.cbProduktauswahl.DisplayMember = "Value";
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktauswahl.Location = new System.Drawing.Point(229, 72);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(186, 21);
            this.cbProduktauswahl.TabIndex = 302;
            this.cbProduktauswahl.TabStop = false;
            this.cbProduktauswahl.ValueMember = "Key";
            this.cbProduktauswahl.Visible = false;
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblProduktvergleich
            // 
            this.lblProduktvergleich.Location = new System.Drawing.Point(10, 72);
            this.lblProduktvergleich.Name = "lblProduktvergleich";
            this.lblProduktvergleich.Size = new System.Drawing.Size(164, 23);
            this.lblProduktvergleich.TabIndex = 301;
            this.lblProduktvergleich.Text = "Produktvergleich mittels";
            this.lblProduktvergleich.Visible = false;
            // 
            // cbAnzahlfondswechsel
            // 
            this.cbAnzahlfondswechsel.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnzahlfondswechsel.Location = new System.Drawing.Point(637, 44);
            this.cbAnzahlfondswechsel.Name = "cbAnzahlfondswechsel";
            this.cbAnzahlfondswechsel.Size = new System.Drawing.Size(116, 21);
            this.cbAnzahlfondswechsel.TabIndex = 299;
            this.cbAnzahlfondswechsel.TabStop = false;
            this.cbAnzahlfondswechsel.ValueChanged += new System.EventHandler(this.cbAnzahlfondswechsel_SelectedIndexChanged);
            // 
            // lblAnzahlFondswechsel
            // 
            this.lblAnzahlFondswechsel.Location = new System.Drawing.Point(454, 44);
            this.lblAnzahlFondswechsel.Name = "lblAnzahlFondswechsel";
            this.lblAnzahlFondswechsel.Size = new System.Drawing.Size(157, 23);
            this.lblAnzahlFondswechsel.TabIndex = 296;
            this.lblAnzahlFondswechsel.Text = "Anzahl der Fondswechsel";
            // 
            // cbProduktvariante
            // 
            this.cbProduktvariante.DataSource = this.bindingProduktvariante;
            this.cbProduktvariante.DisplayMember = "Value";
            this.cbProduktvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktvariante.Location = new System.Drawing.Point(637, 17);
            this.cbProduktvariante.Name = "cbProduktvariante";
            this.cbProduktvariante.Size = new System.Drawing.Size(116, 21);
            this.cbProduktvariante.TabIndex = 3;
            this.cbProduktvariante.TabStop = false;
            this.cbProduktvariante.ValueMember = "Key";
            this.cbProduktvariante.ValueChanged += new System.EventHandler(this.cbProduktvariante_SelectedIndexChanged);
            // 
            // bindingProduktvariante
            // 
            this.bindingProduktvariante.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(454, 17);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(98, 23);
            this.lblProduktvariante.TabIndex = 2;
            this.lblProduktvariante.Text = "Produktvariante";
            // 
            // cbRentenprodukt
            // 
            this.cbRentenprodukt.DataSource = this.bindingRentenprodukt;
            this.cbRentenprodukt.DisplayMember = "Value";
            this.cbRentenprodukt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenprodukt.Location = new System.Drawing.Point(229, 17);
            this.cbRentenprodukt.Name = "cbRentenprodukt";
            this.cbRentenprodukt.Size = new System.Drawing.Size(186, 21);
            this.cbRentenprodukt.TabIndex = 1;
            this.cbRentenprodukt.TabStop = false;
            this.cbRentenprodukt.ValueMember = "Key";
            this.cbRentenprodukt.ValueChanged += new System.EventHandler(this.cbRentenprodukt_SelectedIndexChanged);
            // 
            // bindingRentenprodukt
            // 
            this.bindingRentenprodukt.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblRentenprodukt
            // 
            this.lblRentenprodukt.Location = new System.Drawing.Point(10, 17);
            this.lblRentenprodukt.Name = "lblRentenprodukt";
            this.lblRentenprodukt.Size = new System.Drawing.Size(188, 23);
            this.lblRentenprodukt.TabIndex = 0;
            this.lblRentenprodukt.Text = "betrachtete Rentenversicherung";
            // 
            // grpDetailinformationen
            // 
            this.grpDetailinformationen.Controls.Add(this.btnBreakEven);
            this.grpDetailinformationen.Controls.Add(this.label1);
            this.grpDetailinformationen.Controls.Add(this.btnDetailanalysen);
            this.grpDetailinformationen.Controls.Add(this.label2);
            this.grpDetailinformationen.Location = new System.Drawing.Point(22, 466);
            this.grpDetailinformationen.Name = "grpDetailinformationen";
            this.grpDetailinformationen.Size = new System.Drawing.Size(763, 77);
            this.grpDetailinformationen.TabIndex = 39;
            this.grpDetailinformationen.Text = "Detailanalysen";
            // 
            // btnBreakEven
            // 
            appearance80.BackColor = System.Drawing.Color.Green;
            appearance80.ForeColor = System.Drawing.Color.Green;
            this.btnBreakEven.Appearance = appearance80;
            this.btnBreakEven.BackColorInternal = System.Drawing.Color.White;
            this.btnBreakEven.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnBreakEven.ForeColor = System.Drawing.Color.Green;
            this.btnBreakEven.Location = new System.Drawing.Point(594, 44);
            this.btnBreakEven.Name = "btnBreakEven";
            this.btnBreakEven.Size = new System.Drawing.Size(159, 25);
            this.btnBreakEven.TabIndex = 3;
            this.btnBreakEven.TabStop = false;
            this.btnBreakEven.Tag = "detailButtonBig";
            this.btnBreakEven.Text = "Break-Even-Alter";
            this.btnBreakEven.Click += new System.EventHandler(this.btnBreakEven_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 44);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(546, 25);
            this.label1.TabIndex = 2;
            this.label1.Text = "Welches Alter müssen Sie erreichen, damit die Rentenversicherung die Fondslösung üb" +
    "ertrifft?";
            // 
            // btnDetailanalysen
            // 
            appearance81.BackColor = System.Drawing.Color.Green;
            appearance81.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Appearance = appearance81;
            this.btnDetailanalysen.BackColorInternal = System.Drawing.Color.White;
            this.btnDetailanalysen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnDetailanalysen.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Location = new System.Drawing.Point(594, 15);
            this.btnDetailanalysen.Name = "btnDetailanalysen";
            this.btnDetailanalysen.Size = new System.Drawing.Size(159, 25);
            this.btnDetailanalysen.TabIndex = 1;
            this.btnDetailanalysen.TabStop = false;
            this.btnDetailanalysen.Tag = "detailButtonBig";
            this.btnDetailanalysen.Text = "Produktanalysen";
            this.btnDetailanalysen.Click += new System.EventHandler(this.btnDetailanalysen_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 15);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(504, 25);
            this.label2.TabIndex = 0;
            this.label2.Text = "Weitere Informationen zu den Vorsorge-Produkten finden Sie in den Produktanalysen" +
    "";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.tChart1);
            this.groupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.groupBox1.Location = new System.Drawing.Point(22, 230);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(763, 223);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.Text = "Wertentwicklung nach Steuer";
            // 
            // tChart1
            // 
            // 
            // tChart1.Aspect
            // 
            this.tChart1.Aspect.ElevationFloat = 345D;
            this.tChart1.Aspect.RotationFloat = 345D;
            // 
            // tChart1.Axes.Bottom
            // 
            this.tChart1.Axes.Bottom.Automatic = true;
            this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
            // 
            // tChart1.Axes.Depth
            // 
            this.tChart1.Axes.Depth.Automatic = true;
            this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
            // 
            // tChart1.Axes.DepthTop
            // 
            this.tChart1.Axes.DepthTop.Automatic = true;
            this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
            // 
            // tChart1.Axes.Left
            // 
            this.tChart1.Axes.Left.Automatic = true;
            this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Left.Grid.ZPosition = 0D;
            // 
            // tChart1.Axes.Right
            // 
            this.tChart1.Axes.Right.Automatic = true;
            this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Right.Grid.ZPosition = 0D;
            // 
            // tChart1.Axes.Top
            // 
            this.tChart1.Axes.Top.Automatic = true;
            this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Top.Grid.ZPosition = 0D;
            this.tChart1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
            this.tChart1.Legend.Shadow.Visible = true;
            this.tChart1.Legend.Title.Font.Bold = true;
            this.tChart1.Legend.Title.Pen.Visible = false;
            this.tChart1.Location = new System.Drawing.Point(3, 19);
            this.tChart1.Name = "tChart1";
            this.tChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.tChart1.Size = new System.Drawing.Size(753, 198);
            this.tChart1.TabIndex = 0;
            this.tChart1.TabStop = false;
            // 
            // tChart1.Walls.Back
            // 
            this.tChart1.Walls.Back.AutoHide = false;
            // 
            // tChart1.Walls.Bottom
            // 
            this.tChart1.Walls.Bottom.AutoHide = false;
            // 
            // tChart1.Walls.Left
            // 
            this.tChart1.Walls.Left.AutoHide = false;
            // 
            // tChart1.Walls.Right
            // 
            this.tChart1.Walls.Right.AutoHide = false;
            // 
            // produktvergleichASt1
            // 
            this.produktvergleichASt1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.produktvergleichASt1.Location = new System.Drawing.Point(32, 120);
            this.produktvergleichASt1.Name = "produktvergleichASt1";
            this.produktvergleichASt1.ShowSteuerersparnis = true;
            this.produktvergleichASt1.Size = new System.Drawing.Size(749, 106);
            this.produktvergleichASt1.Style = null;
            this.produktvergleichASt1.TabIndex = 0;
            this.produktvergleichASt1.TabStop = false;
            // 
            // pnlAuszahlung
            // 
            // 
            // pnlAuszahlung.ClientArea
            // 
            this.pnlAuszahlung.ClientArea.Controls.Add(this.cbAuszahlung);
            this.pnlAuszahlung.ClientArea.Controls.Add(this.lblAuszahlung);
            this.pnlAuszahlung.Location = new System.Drawing.Point(10, 44);
            this.pnlAuszahlung.Margin = new System.Windows.Forms.Padding(0);
            this.pnlAuszahlung.Name = "pnlAuszahlung";
            this.pnlAuszahlung.Size = new System.Drawing.Size(405, 23);
            this.pnlAuszahlung.TabIndex = 41;
            // 
            // cbAuszahlung
            // 
            this.cbAuszahlung.DataSource = this.bindingAuszahlung;
            this.cbAuszahlung.DisplayMember = "Value";
            this.cbAuszahlung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAuszahlung.Location = new System.Drawing.Point(218, 0);
            this.cbAuszahlung.Name = "cbAuszahlung";
            this.cbAuszahlung.Size = new System.Drawing.Size(186, 21);
            this.cbAuszahlung.TabIndex = 6;
            this.cbAuszahlung.ValueMember = "Key";
            this.cbAuszahlung.ValueChanged += new System.EventHandler(this.cbAuszahlung_SelectedIndexChanged);
            // 
            // bindingAuszahlung
            // 
            this.bindingAuszahlung.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblAuszahlung
            // 
            this.lblAuszahlung.Location = new System.Drawing.Point(0, 0);
            this.lblAuszahlung.Name = "lblAuszahlung";
            this.lblAuszahlung.Size = new System.Drawing.Size(164, 23);
            this.lblAuszahlung.TabIndex = 5;
            this.lblAuszahlung.Text = "Auszahlung private Rente";
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.produktvergleichASt1);
            this.Controls.Add(this.grpDetailinformationen);
            this.Controls.Add(this.grpVorgaben);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(821, 613);
            this.Tag = "";
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).EndInit();
            this.grpVorgaben.ResumeLayout(false);
            this.grpVorgaben.PerformLayout();
            this.pnlHoechstbeitrag.ClientArea.ResumeLayout(false);
            this.pnlHoechstbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlfondswechsel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenprodukt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRentenprodukt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).EndInit();
            this.grpDetailinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.pnlAuszahlung.ClientArea.ResumeLayout(false);
            this.pnlAuszahlung.ClientArea.PerformLayout();
            this.pnlAuszahlung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbAuszahlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuszahlung)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion original_code
        #endregion


    }
}
