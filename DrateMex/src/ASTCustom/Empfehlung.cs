/*
 * A calculator screen that compares a pension product with an equity fund for a customer's
 * scenario. At construction the combo boxes get key/text pairs from enums. DataUpdated then reads
 * the scenario, copies its settings into the controls, switches panels and redraws the comparison
 * chart. The change handlers write the user's choice back into the scenario and call DataUpdated
 * again. The updating flag stops the change events that fillGUI itself raises from feeding back.
 * The pension and fund paths used by the chart and the analysis dialogs are picked in
 * getVersorgungswege. The handlers read szenario directly, so they rely on fillGUI having run
 * first.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Charting.ChartUtil;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win;
using EvnoTo.Model.SzenarioDaten.ASt;
using EvnoTo.Model.Types.Enums;
using DrateMex.Common;
using Tool_Core.ASt.Model.SzenarioDaten;
using Tool_UI.ASt.ApplicationFrames;
using Infragistics.Win.UltraWinEditors;

namespace DrateMex.ASTCustom
{
    /// <summary>
    /// User Control UI Empfehlungsrechner ASt CL
    /// </summary>
    public partial class Empfehlung : UIBasis
    {
        #region Variables

        /// <summary>
        /// Set only in fillGUI from Kunde.getSzenario(), so it stays null until a fill with a
        /// non-null Kunde has happened; every handler and dialog below reads it through this field.
        /// </summary>
        private AStRechnerSzenarioCL szenario;
        /// <summary>
        /// True while fillGUI, or the flexible-plan branch, writes values into the combos; handlers
        /// that test it return at once instead of writing back into the scenario and recursing into
        /// DataUpdated.
        /// </summary>
        private bool updating;

        #endregion Variables

        #region ctor

        /// <summary>
        /// Default Constructor.
        /// </summary>
        public Empfehlung()
        {
            // Must run first: it creates the binding sources and combos that the following steps
            // fill.
            this.InitializeComponent();

            // Fills the product, payout and comparison lists; this step is skipped in the designer
            // or when no application context exists.
            this.customInitialization();
            this.setVisualStyle();

            this.registerKeyEventHandler(this);

            // Unlike the lists in customInitialization, this one is filled unconditionally. The
            // flexible plan entry is appended last with key SzenarioProducts.CL_FLEX cast to
            // Produktlinie, which is the value fillGUI and cbProduktlinie_SelectedIndexChanged
            // compare against.
            foreach (KeyValuePairJN<Enum, String> kv in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktlinie)))
            {
                this.bindingProduktlinie.Add(kv);
            }
            //Zusätzlich das Flexiblo
            this.bindingProduktlinie.Add(new KeyValuePairJN<Enum, String> { Key = (Produktlinie)SzenarioProducts.CL_FLEX, Value = "Flexibler Kapitalplan" });

            // Gives the value-development info button its image from the application resources.
            this.infoButton1.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
        }

        #endregion ctor

        #region Methods

        /// <summary>Initialize some GUI parts.</summary>
        private void customInitialization()
        {
            // Returns in the designer so no application services are called while the control is
            // being edited.
            if (this.DesignMode)
            {
                return;
            }
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // Each pair holds the enum value as Key (the combo's ValueMember) and its text as
            // Value (DisplayMember), so the combo's Value is the enum itself and the handlers cast
            // it straight back.
            foreach (KeyValuePairJN<Enum, String> kv in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Rentenprodukt)))
            {
                this.bindingRentenprodukt.Add(kv);
            }
            foreach (KeyValuePairJN<Enum, String> kv in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Auszahlungsart)))
            {
                this.bindingAuszahlung.Add(kv);
            }
            foreach (KeyValuePairJN<Enum, String> kv in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktvergleichsauswahl)))
            {
                this.bindingProduktauswahl.Add(kv);
            }
        }

        #endregion Methods

        #region Methods Überschreiben

        /// <summary>
        /// überschreibende Methode
        /// </summary>
        public override void DataUpdated()
        {
            // The controls are filled from the scenario first; the inherited validation runs after
            // they hold the current values.
            this.fillGUI();
            this.checkValidation();
        }

        /// <summary>
        /// füllt die Maske
        /// </summary>
        public void fillGUI()
        {
            // Returns when a fill is already in progress, for example when a handler fired during
            // filling calls DataUpdated, or when no customer is loaded.
            if (updating || Kunde == null) return;
            updating = true;
            // The customer's scenario must be an AStRechnerSzenarioCL; any other type makes this
            // cast throw.
            this.szenario = (AStRechnerSzenarioCL)Kunde.getSzenario();
            this.cbProduktauswahl.Value = szenario.getProduktauswahl();
            // Rebuilt on every fill with four fixed texts, which the scenario value below has to
            // match.
            cbWertentwicklung.Items.Clear();
            cbWertentwicklung.Items.Add(new ValueListItem("1 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("4 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("6 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("8 %"));
            // The percent format multiplies by 100, so a stored 0.04 becomes "4 %", which is the
            // text of the second item; ConvertToDecimal turns that text back into 0.04.
            this.cbWertentwicklung.Value = szenario.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");
            cbProduktlinie.Value = this.szenario.getProduktlinie();
            // The flexible plan fixes the product to a private pension, as its handler branch
            // does, so the product choice is locked while it is selected.
            this.cbRentenprodukt.Enabled = !(this.szenario.getProduktlinie() == (Produktlinie)SzenarioProducts.CL_FLEX);

            // Replaces the placeholder with the year of the Basisrente insurance start. Once it
            // has been replaced, the text no longer contains the placeholder, so later fills keep
            // the year from the first one.
            this.lblHoechstbeitragBasisrente.Text = this.lblHoechstbeitragBasisrente.Text.Replace("<varJahr>",
                this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear().ToString());

            // The read-only field shows the largest subsidisable Basisrente saving, computed for
            // that same insurance start date.
            this.neHoechstbeitragBasisrente.Value = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getSparleistungMaximalFoerderbarBasisrente(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI());

            //Wenn die Rente zu früh startet die private Rente auswählen
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.aktuelle) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                // Writes the forced choice into the scenario itself, not only the combo. Example:
                // a pension start age of 60 with an earliest subsidised Basisrente age of 62
                // forces PRIVATE_RENTE and locks the combo.
                this.szenario.setSelectedRentenprodukt(Rentenprodukt.PRIVATE_RENTE);
                this.cbRentenprodukt.Enabled = false;
            }

            // Set after the possible forcing above, so the combo shows the product the scenario
            // actually holds.
            this.cbRentenprodukt.Value = this.szenario.getSelectedRentenprodukt();
            this.cbAuszahlung.Value = this.szenario.getAuszahlungsart();
            // Offers 0 up to (pension start year minus contribution start year) minus 1. Example:
            // 2020 to 2045 gives 25 items, 0 to 24; a span of zero or less leaves the list empty.
            this.cbAnzahlfondswechsel.Items.Clear();
            int i = 0;
            for (i = 0; i < this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getRentenbeginnJahr().getYear()
                - this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getBeitragsbeginn().getYear(); i++)
            {
                cbAnzahlfondswechsel.Items.Add(i);
            }
            // Clamps the stored count to the highest offered item, so 30 with 25 items becomes 24.
            // With an empty list, Count - 1 is -1 and any stored count of 0 or more is set to -1.
            if (this.szenario.getAnzahlFondswechsel() > this.cbAnzahlfondswechsel.Items.Count - 1)
            {
                this.szenario.setAnzahlFondswechsel(this.cbAnzahlfondswechsel.Items.Count - 1);
            }
            this.cbAnzahlfondswechsel.Value = this.szenario.getAnzahlFondswechsel();
            // The two panels sit at almost the same spot in the settings group, so exactly one of
            // them is shown: the contribution limit for Basisrente, the payout choice otherwise.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                this.pnlHoechstbeitrag.Visible = true;
                this.pnlAuszahlung.Visible = false;
            }
            else
            {
                this.pnlHoechstbeitrag.Visible = false;
                this.pnlAuszahlung.Visible = true;
            }

            // The proposal button is enabled only when the provider reports a report for this
            // customer.
            this.detailButtonGNRIllustration.Enabled = GNRIllustrationUIProvider.IsReportAvailable(Kunde);

            // The embedded comparison control and the chart are refreshed while updating is still
            // true, so no combo handler can start another fill.
            this.produktvergleichASt_CL1.setData();
            this.setCharts();
            updating = false;
        }

        /// <summary>
        /// Builds the chart in one of three cases: Basisrente, private pension paid as a pension,
        /// and private pension paid as capital. The first two plot the pension path's yearly
        /// capital values and hide the chart when there are none. The third plots the values before
        /// the final tax deduction and adds a fourth series.
        /// </summary>
        private void setCharts()
        {
            VersorgungswegFondswechsel kapital = null;
            VersorgungswegRente rente = null;

            // Passing false lets the payout choice decide which classic path comes back as rente.
            this.getVersorgungswege(ref kapital, ref rente, false);

            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                IListJN<BetragDatum> BasisRenten = new ListJN<BetragDatum>();

                // Without yearly capital values the chart is hidden rather than drawn empty.
                if (rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre() != null)
                {
                    
                    // Copies each year's capital value and year into a BetragDatum, in list order.
                    for (int JahrIdx = 0; JahrIdx < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().size(); JahrIdx++)
                    {
                        BetragDatum Basis = new BetragDatum
                            (rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(JahrIdx).getKapitalwert(),
                                rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(JahrIdx).getJahr());

                        BasisRenten.add(Basis);
                    }

                    this.tChart1.Visible = true;

                    // Pension series, fund value before the final tax deduction, fund tax burden,
                    // an empty fourth series, then both product names.
                    this.tChart1.Chart = ChartFactory.createAStVergleichChart(BasisRenten,
                        kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), new ListJN<BetragDatum>(), rente.getProdukt(),
                       kapital.getProdukt());
                }
                else
                {
                    this.tChart1.Visible = false;
                }

                
            }
            else if (szenario.getAuszahlungsart() == Auszahlungsart.RENTE)
            {
                IListJN<BetragDatum> BasisRenten = new ListJN<BetragDatum>();

                if (rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre() != null)
                {

                    for (int JahrIdx = 0; JahrIdx < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().size(); JahrIdx++)
                    {
                        BetragDatum Basis = new BetragDatum
                            (rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(JahrIdx).getKapitalwert(),
                                rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertAlleJahre().getAlleJahre().get(JahrIdx).getJahr());

                        BasisRenten.add(Basis);
                    }

                    this.tChart1.Visible = true;

                    this.tChart1.Chart = ChartFactory.createAStVergleichChart(BasisRenten,
                        kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), new ListJN<BetragDatum>(), rente.getProdukt(),
                       kapital.getProdukt());
                }
                else
                {
                    this.tChart1.Visible = false;
                }
            }
            else
            {
                
                // Reached only for a private pension paid as capital; getVersorgungswege then
                // returns the classic capital path, which the cast below relies on.
                IListJN<BetragDatum> BasisRenten = new ListJN<BetragDatum>();

                //für endfondswert
                for (int JahrIdx = 0; JahrIdx < rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size(); JahrIdx++)
                {
                    // The last year uses the capital value at pension start instead of the yearly
                    // entry. Example: with 25 entries, index 24 keeps its year but takes
                    // getKapitalwertRentenBeginnJahr as the amount.
                    if (JahrIdx == (rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size() - 1))
                    {
                        int jahr = rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(JahrIdx).getJahr();
                        BetragDatum Basis = new BetragDatum(
                            rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr(), jahr);
                        BasisRenten.add(Basis);
                    }
                    else
                    {
                        int jahr = rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(JahrIdx).getJahr();
                        BetragDatum Basis = new BetragDatum(
                            rente.getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(JahrIdx).getKapitalwert(), jahr);
                        BasisRenten.add(Basis);
                    }
                }

                this.tChart1.Visible = true;

                // Here the fourth series is the tax burden of the classic capital path rather than
                // an empty list.
                this.tChart1.Chart = ChartFactory.createAStVergleichChart(BasisRenten,
                kapital.getKapitalWertVorEndSteuerabschlagAlleJahre(), kapital.getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), 
                 ((VersorgungswegKlassischeRenteKapital)rente).getGesamtsteuerbelastung_Investmentfonds_AlleJahre(), rente.getProdukt(),
                 kapital.getProdukt());
            }

            // Redraws the chart after the Chart object or its visibility has changed.
            this.tChart1.Refresh();
        }

        #endregion Methods Überschreiben

        #region Notifications

        private void btnHoechstbeitragBasisrente_Click(object sender, EventArgs e)
        {
            // The dialog gets the Basisrente path of the recommendation together with a resource
            // key and a title text.
            InfoBasisrenteHoechstBeitrag infoBox = new InfoBasisrenteHoechstBeitrag(this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(), "InfoKuerzungsbetrag", true,
                "Basisrente");
            infoBox.ShowDialog(this);
        }

        private void cbRentenprodukt_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Ignores events with no customer, with no selection, or raised during a fill.
            if (Kunde == null || this.cbRentenprodukt.Value == null || this.updating) return;
            this.szenario.setSelectedRentenprodukt((Rentenprodukt)this.cbRentenprodukt.Value);
            // The refill re-derives the panels, the path selection and the chart from the new
            // product.
            this.DataUpdated();
        }

        private void btnDetailanalysen_Click(object sender, EventArgs e)
        {
            VersorgungswegFondswechsel kapital = null;
            VersorgungswegRente rente = null;

            // false: the detail analysis follows the payout choice, just like the chart.
            this.getVersorgungswege(ref kapital, ref rente, false);
            DetailAnalyseRentenprodukteFondswechsel detailAnalyse = new DetailAnalyseRentenprodukteFondswechsel(rente, kapital, "Rendite nach Steuer",
                " (und ggf. Sozialversicherung)", true);
            detailAnalyse.ShowDialog(this);
        }

        private void btnBreakEven_Click(object sender, EventArgs e)
        {
            VersorgungswegFondswechsel kapital = null;
            VersorgungswegRente rente = null;

            // true: the classic pension path is used even when capital payout is chosen, unless
            // the product is Basisrente.
            this.getVersorgungswege(ref kapital, ref rente, true);
            // The break-even scenario's fund path is switched to a manual savings-phase rate equal
            // to the assumed general value development before the dialog opens.
            this.szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setZinsAnsparphaseManuell(true);
            this.szenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setZinsAnsparphase(szenario.getWertentwicklung().getWertentwicklungAllgemein());
            BreakEvenAlterMaske breakEvenAlterMaske = new BreakEvenAlterMaske(rente, kapital);
            breakEvenAlterMaske.ShowDialog(this);
        }

        private void cbAuszahlung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.Kunde != null && this.cbAuszahlung.Value != null && !this.updating)
            {
                // The combo value is the Auszahlungsart enum from the binding list; the refill
                // then switches the chart to the matching path.
                this.szenario.setAuszahlungsart((Auszahlungsart)this.cbAuszahlung.Value);
                this.DataUpdated();
            }
        }

        private void cbAnzahlfondswechsel_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.cbAnzahlfondswechsel.Value == null)
                return;

            // Not guarded by updating, so it also runs while fillGUI fills the combo and writes
            // back the same value. Value is boxed int from the items list, or null while the list
            // is cleared. It does not trigger a recalculation.
            this.szenario.setAnzahlFondswechsel((int)this.cbAnzahlfondswechsel.Value);
        }

        /// <summary>
        /// Output-only parameters. Basisrente returns the Basisrente path and ignores both the
        /// payout choice and kapitalgleichrente. Otherwise the classic pension path is returned
        /// when the payout is RENTE or the flag is true, and the classic capital path when it is
        /// not. kapital is the equity fund path in every case.
        /// </summary>
        private void getVersorgungswege(ref VersorgungswegFondswechsel kapital, ref VersorgungswegRente rente, bool kapitalgleichrente)
        {
            if (this.szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                rente = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
                kapital = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
                return;
            }
            else if (this.szenario.getAuszahlungsart() == Auszahlungsart.RENTE || kapitalgleichrente)
            {
                rente = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
            }
            else
            {
                rente = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
            }

            kapital = this.szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
        }
        private void btnErfassungFondswechsel_Click(object sender, EventArgs e)
        {
            // Opens the fund-switch entry dialog modally; nothing is refreshed here after it
            // closes.
            ErfassungFondwechsel erfassungFondwechsel = new ErfassungFondwechsel();
            erfassungFondwechsel.ShowDialog(this);
        }

        private void cbProduktauswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.updating || this.cbProduktauswahl.Value == null) return;
            this.szenario.setProduktauswahl((Produktvergleichsauswahl)this.cbProduktauswahl.Value);
            this.DataUpdated();
        }

        private void btnInfoWirkungsgrad_Click(object sender, EventArgs e)
        {
            // The info text follows the chosen comparison measure: efficiency or return after tax.
            if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.WIRKUNGSGRAD)
            {
                openInfoBox("InfoEmpfehlungWirkungsgrad", "Wirkungsgrad", "Info Wirkungsgrad");
            }
            else
            {
                openInfoBox("InfoEmpfehlungNettorendite", "Rendite nach Steuer", "Info Rendite nach Steuer");
            }
        }

        private void calcInflation_Click(object sender, EventArgs e)
        {
            // Shown modally, without an owner, unlike the other dialogs here.
            ErfassungInflation erfassungInflation = new ErfassungInflation();
            erfassungInflation.ShowDialog();
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // Passes the resource key and texts for the assumed value development.
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        private void cbWeretentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            // fillGUI sets this combo's Value, so the handler must not react while a fill is in
            // progress.
            if (this.updating) return;
            // "6 %" becomes 0.06.
            decimal rendite = this.ConvertToDecimal(this.cbWertentwicklung.Value.ToString());
            //prüfe ob angenommene Wertentwicklung geändert wurde
            decimal AngenommeneWertentwicklungBisher = this.szenario.getWertentwicklung().getWertentwicklungAllgemein();
            this.szenario.getWertentwicklung().setWertentwicklungAllgemein(rendite);

            // Only a real change updates the savings-phase rate of both fund paths and marks the
            // three pension paths dirty. The screen is refilled either way.
            if (AngenommeneWertentwicklungBisher != rendite)
            {
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().setZinsAnsparphase(rendite);
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().setZinsAnsparphase(rendite);
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().setDirty(true);
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setDirty(true);
                szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setDirty(true);
            }
                
            this.DataUpdated();
        }

        /// <summary>
        /// Methode zur Conversierung von Comboboxwerten in Decimal
        /// </summary>
        /// <param name="s">string</param>
        /// <returns>Decimal</returns>
        private decimal ConvertToDecimal(string s)
        {
            // If parsing fails, ret stays 0 and the method returns 0. The parse uses the current
            // culture, and the space left behind after "%" is removed counts as trailing white
            // space, so "4 %" gives 4, then 0.04.
            decimal ret;
            decimal.TryParse(s.Replace("%", String.Empty), out ret);
            return ret / 100;
        }

        #endregion Notifications

        
        private void cbProduktlinie_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            if (this.cbProduktlinie.Value != null)
            {
                // The combo value is the Produktlinie key from its binding list, including the
                // CL_FLEX entry added in the constructor.
                Produktlinie gewaehlt = (Produktlinie)this.cbProduktlinie.Value;
                // Flexible plan: forces private pension with RENTE payout and sets both classic
                // paths to a fund-linked single premium of 30000 with no FENTATIA fund share. updating
                // is set so the combo writes done here do not re-enter the handlers.
                if (gewaehlt == (Produktlinie)SzenarioProducts.CL_FLEX)
                {
                    this.updating = true;
                    szenario.setSelectedRentenprodukt(Rentenprodukt.PRIVATE_RENTE);
                    szenario.setValues(gewaehlt, true, true);
                    szenario.setAuszahlungsart(Auszahlungsart.RENTE);

                    VersorgungswegRente basisrente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
                    VersorgungswegRente kapitalgleichrente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();

                    // Both classic paths get the same settings, so pension and capital payout
                    // start from identical contributions.
                    basisrente.setValues(ProduktVariante.FONDSGEBUNDEN_AB_F, 0, 0, Beitragsvariante.EINMALBEITRAG, false, 30000, false);
                    kapitalgleichrente.setValues(ProduktVariante.FONDSGEBUNDEN_AB_F, 0, 0, Beitragsvariante.EINMALBEITRAG, false, 30000, false);

                    basisrente.setAnteilFENTATIAFondsDefault(0);
                    kapitalgleichrente.setAnteilFENTATIAFondsDefault(0);

                    // Must be cleared before DataUpdated; otherwise fillGUI would return at once
                    // and the screen would not show the flexible plan.
                    this.updating = false;
                    this.DataUpdated();
                }
                else
                {
                    // This check reads the line still stored in the scenario, the one before this
                    // change, because it runs before setValues. When leaving the flexible plan,
                    // both classic paths go back to running contributions of 3600 for the current
                    // year with no single premium.
                    if (szenario.getProduktlinie() == (Produktlinie)SzenarioProducts.CL_FLEX)
                    {
                        szenario.setValues(((Produktlinie)this.cbProduktlinie.Value), false, false);
                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setEinmalBeitrag(0);
                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setBeitragsvariante(Beitragsvariante.LAUFEND);
                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().setSparleistungAktuellesJahr(3600);

                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setEinmalBeitrag(0);
                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setBeitragsvariante(Beitragsvariante.LAUFEND);
                        szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().setSparleistungAktuellesJahr(3600);
                    }
                    else
                    {
                        // As in the flexible branch, the screen is refreshed once the values are set.
                        szenario.setValues(((Produktlinie)this.cbProduktlinie.Value), false, false);
                    }
                    this.DataUpdated();
                }
            }
        }

        private void detailButtonGNRIllustration_Click(object sender, EventArgs e)
        {
            // Shows the proposal report for the current customer with this control as owner.
            DrateMex.Common.GNRIllustrationUIProvider.ShowReport(Kunde, this);
        }
    }
}
