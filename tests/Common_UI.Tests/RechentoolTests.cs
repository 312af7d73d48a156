/*
 * Drives the calculator dialogs without a user. Each test builds a dialog, writes values into its
 * private input controls through UiFixture.Feld, and runs the handler that the control's event
 * would run through UiFixture.Aufruf. It then reads the computed result back from private fields,
 * grids, charts or labels. The class joins the "UI" collection, so the shared UiFixture has
 * already set up the context and configuration that the dialogs read. Tests that check Visible
 * call Show first, because WinForms reports the controls of an unshown form as not visible.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Common_UI.ApplicationFrames.Rechentools;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using ZaldeNor.Calc_Financial.Types;
using EvraRia.Collection.Interfaces;
using Xunit;

namespace Common_UI.Tests
{
    /// <summary>
    /// The standalone calculators of the Extras menu, each through its own dialog: inputs set as
    /// the user sets them, the dialog's handler run, its result read.
    /// </summary>
    [Collection("UI")]
    public class RechentoolTests
    {
        private readonly UiFixture fixture;

        /// <summary>
        /// xUnit passes in the single UiFixture shared by the "UI" collection, so it is constructed
        /// before any dialog in this class.
        /// </summary>
        public RechentoolTests(UiFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void ZinsesZinsCompoundsTheCapital()
        {
            using (ZinsesZins dialog = new ZinsesZins())
            {
                UiFixture.Feld<CurrencyInput>(dialog, "neKapital").Value = 10000m;
                UiFixture.Feld<PercentageInput>(dialog, "neZins").Value = 0.05m;
                UiFixture.Feld<IntegerInput>(dialog, "nelaufzeit").Value = 10;
                // The results are read only after this call, which runs the handler of the term
                // field's Validated event with the dialog as sender.
                UiFixture.Aufruf(dialog, "nelaufzeit_Validated", dialog, EventArgs.Empty);

                IListJN<OutputZinsrechner> ergebnis = UiFixture.Feld<IListJN<OutputZinsrechner>>(dialog, "outputzinsrechner");
                Assert.Equal(10, ergebnis.size());
                Assert.Equal(10000m, ergebnis.get(0).Kapital);
                // The first year earns 5% on 10,000, which gives 500, so the year ends at 10,500.
                // The comparison is to 2 decimal places.
                Assert.Equal(10500m, ergebnis.get(0).Endkapital, 2);
                // The tenth row (index 9) must match the closed form: 10,000 × 1.05^10 ≈
                // 16,288.95. The expected value is built from a double power and then converted,
                // so only 2 decimal places are compared.
                Assert.Equal(10000m * (decimal)Math.Pow(1.05, 10), ergebnis.get(9).Endkapital, 2);
            }
        }

        [Fact]
        public void DarlehenRepaysTheLoanAndChartsTheSchedule()
        {
            using (Darlehen dialog = new Darlehen())
            {
                UiFixture.Feld<CurrencyInput>(dialog, "neKapital").Value = 100000m;
                UiFixture.Feld<PercentageInput>(dialog, "neZins").Value = 0.04m;
                UiFixture.Feld<IntegerInput>(dialog, "nelaufzeit").Value = 10;
                // The schedule is filled only by this handler, after all three inputs are set.
                UiFixture.Aufruf(dialog, "nelaufzeit_Validated", dialog, EventArgs.Empty);

                // One row per year: the same annuity every year, split into interest and repayment,
                // the remaining debt falling by each year's repayment.
                IListJN<OutputDarlehensrechner> plan = UiFixture.Feld<IListJN<OutputDarlehensrechner>>(dialog, "outputDarlehensrechner");
                // A 10-year term gives 10 yearly rows, and the first row starts from the full
                // loan.
                Assert.Equal(10, plan.size());
                Assert.Equal(100000m, plan.get(0).Restbuchwert);
                for (int i = 0; i < plan.size(); i++)
                {
                    Assert.Equal(plan.get(0).Annuitaet, plan.get(i).Annuitaet);
                    // Each year's annuity must split exactly into repayment and interest, to the
                    // cent.
                    Assert.Equal(plan.get(i).Annuitaet, plan.get(i).Tilgung + plan.get(i).Zinsen, 2);
                    if (i > 0)
                    {
                        // Each year starts from the previous year's debt minus the previous year's
                        // repayment.
                        Assert.Equal(plan.get(i - 1).Restbuchwert - plan.get(i - 1).Tilgung, plan.get(i).Restbuchwert, 2);
                        // Interest falls strictly, because it is charged on a debt that shrinks
                        // every year.
                        Assert.True(plan.get(i).Zinsen < plan.get(i - 1).Zinsen);
                    }
                }
                // Yearly payments: the last year's repayment clears the remaining debt (to cent roundings).
                Assert.Equal(plan.get(9).Restbuchwert, plan.get(9).Tilgung, 0);

                // The chart shows the schedule: per year the repayment and the interest.
                Control container = UiFixture.Feld<Control>(dialog, "chartingContainer1");
                // The chart is taken as the container's first child control. Its DataSource is
                // cast to a DataTable, so a different source type fails the test with an
                // InvalidCastException.
                DataTable daten = (DataTable)((Infragistics.Win.UltraWinChart.UltraChart)container.Controls[0]).DataSource;
                Assert.Equal(plan.size(), daten.Rows.Count);
                Assert.Equal(plan.get(0).Tilgung, (decimal)daten.Rows[0]["Tilgung"]);
                Assert.Equal(plan.get(0).Zinsen, (decimal)daten.Rows[0]["Zinsen"]);
                // The chart's year column holds text, so the row's year is compared as a string.
                Assert.Equal(plan.get(0).Jahr.ToString(), daten.Rows[0]["Jahr"]);
            }
        }

        [Fact]
        public void DarlehenHidesTheScheduleWhenTextIsTypedAsInterval()
        {
            using (Darlehen dialog = new Darlehen())
            {
                // Show is needed, because without it the Visible check at the end would be false
                // whatever the dialog does.
                dialog.Show();
                UiFixture.Feld<CurrencyInput>(dialog, "neKapital").Value = 100000m;
                UiFixture.Feld<IntegerInput>(dialog, "nelaufzeit").Value = 10;
                UiFixture.Aufruf(dialog, "nelaufzeit_Validated", dialog, EventArgs.Empty);
                // Once a schedule is computed, the tab control holding it is visible, which gives
                // the later hidden state its contrast.
                Assert.True(UiFixture.Feld<Control>(dialog, "ultraTabControl1").Visible);

                // Typing replaces the selection by the text.
                Infragistics.Win.UltraWinEditors.UltraComboEditor zahlungsweise = UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbZahlungsweise");
                // No handler is invoked in this part: hiding the schedule must follow only from
                // the editor's own events raised by this change of selection and text.
                zahlungsweise.SelectedIndex = -1;
                zahlungsweise.Text = "zweimonatlich";
                Assert.False(UiFixture.Feld<Control>(dialog, "ultraTabControl1").Visible);
            }
        }

        [Fact]
        public void LebenserwartungIsLongerForWomen()
        {
            using (Lebenserwartung dialog = new Lebenserwartung())
            {
                var cbGeb = UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbGeb");
                // Each combo value is followed by an explicit call to its SelectedIndexChanged
                // handler, so the figures come from that handler.
                cbGeb.Value = 1960;
                UiFixture.Aufruf(dialog, "cbGeb_SelectedIndexChanged", dialog, EventArgs.Empty);
                var cbRente = UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbRente");
                cbRente.Value = 67;
                UiFixture.Aufruf(dialog, "cbRente_SelectedIndexChanged", dialog, EventArgs.Empty);
                // This figure is read before the female radio button is cleared, so it stands for
                // women.
                int frau = UiFixture.Feld<int>(dialog, "lebenserwartung");

                // Clearing Checked and then calling the handler switches the dialog to the male
                // figures.
                UiFixture.Feld<RadioButton>(dialog, "rbWeiblich").Checked = false;
                UiFixture.Aufruf(dialog, "rbWeiblich_CheckedChanged", dialog, EventArgs.Empty);
                int mann = UiFixture.Feld<int>(dialog, "lebenserwartung");

                Assert.Equal(67, UiFixture.Feld<int>(dialog, "rentenbeginn"));
                // This range check keeps a plausible value without fixing a table entry.
                Assert.InRange(mann, 78, 90);
                Assert.True(frau > mann);
                // The label states the years between retirement at 67 and life expectancy. For
                // example, an expectancy of 84 must show "17 Jahre genießen".
                Assert.Contains((mann - 67) + " Jahre genießen", UiFixture.Feld<UltraLabel>(dialog, "lbl1").Text);
            }
        }

        [Fact]
        public void LebenserwartungCountsFromTheRetirementAgeShown()
        {
            using (Lebenserwartung dialog = new Lebenserwartung())
            {
                // Born 1960: the retirement age left from opening lies below the earliest one
                // offered, so it is raised to next year's age.
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbGeb").Value = 1960;
                // No handler is called after setting the year of birth, so these values come from
                // the combo's own change events.
                int rente = UiFixture.Feld<int>(dialog, "rentenbeginn");
                int erwartung = UiFixture.Feld<int>(dialog, "lebenserwartung");
                // A run in any year Y expects Y + 1 − 1960 as the retirement age.
                Assert.Equal(DateTime.Today.Year + 1 - 1960, rente);

                // The same age chosen in its list gives the same figures.
                UiFixture.Aufruf(dialog, "cbRente_SelectedIndexChanged", dialog, EventArgs.Empty);
                Assert.Equal(rente, UiFixture.Feld<int>(dialog, "rentenbeginn"));
                Assert.Equal(erwartung, UiFixture.Feld<int>(dialog, "lebenserwartung"));
            }
        }

        [Fact]
        public void BruttoNettoDeductsTaxesAndContributions()
        {
            using (Brutto_Netto dialog = new Brutto_Netto())
            {
                // Each option is followed by its handler. The gross amount's handler runs last, so
                // the deductions are computed with every option in place.
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbBerufsgruppe").Value = Common_Base_Calc.Types.Enums.Berufsgruppe.ARBEITNEHMER_ANGESTELLTER;
                UiFixture.Aufruf(dialog, "cbBerufsgruppe_SelectedIndexChanged", dialog, EventArgs.Empty);
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbSteuerk").Value = Common_Base_Calc.Types.Enums.Lohnsteuerklasse.I;
                UiFixture.Aufruf(dialog, "cbSteuerk_SelectedIndexChanged", dialog, EventArgs.Empty);
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbKrankenv").Value = Common_Base_Calc.Types.Enums.Krankenversicherung.gesetzlich;
                UiFixture.Aufruf(dialog, "cbKrankenv_SelectedIndexChanged", dialog, EventArgs.Empty);
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbZeitraum").Value = Common_Base_Calc.Types.Enums.Zahlungsweise.MONATLICH;
                UiFixture.Aufruf(dialog, "cbZeitraum_SelectedIndexChanged", dialog, EventArgs.Empty);
                UiFixture.Feld<CurrencyInput>(dialog, "neBrutto").Value = 4000m;
                UiFixture.Aufruf(dialog, "neBrutto_Validated", dialog, EventArgs.Empty);

                decimal netto = UiFixture.Feld<CurrencyInput>(dialog, "naNetto").Value;
                // These are the six deductions shown, summed to check the net amount.
                decimal abzuege = UiFixture.Feld<CurrencyInput>(dialog, "naAV").Value + UiFixture.Feld<CurrencyInput>(dialog, "naRV").Value
                    + UiFixture.Feld<CurrencyInput>(dialog, "naKV").Value + UiFixture.Feld<CurrencyInput>(dialog, "naLohn").Value
                    + UiFixture.Feld<CurrencyInput>(dialog, "naSoli").Value + UiFixture.Feld<CurrencyInput>(dialog, "naKirchensteuer").Value;
                Assert.Equal(4000m, UiFixture.Feld<CurrencyInput>(dialog, "naBrutto").Value);
                Assert.True(UiFixture.Feld<CurrencyInput>(dialog, "naLohn").Value > 400m);
                Assert.True(UiFixture.Feld<CurrencyInput>(dialog, "naKV").Value > 250m);
                // The net amount is the gross amount minus exactly these six deductions, to the
                // cent.
                Assert.Equal(4000m - abzuege, netto, 2);
                // The employee pays pension and unemployment insurance, as "Arbeitnehmer (Vollzeit)" does.
                Assert.Equal(new[] { 374m, 60m, 2348.37m }, new[] { UiFixture.Feld<CurrencyInput>(dialog, "naRV").Value, UiFixture.Feld<CurrencyInput>(dialog, "naAV").Value, netto });
            }
        }

        [Fact]
        public void BruttoNettoKeepsTheChildAllowanceInClassIV()
        {
            using (Brutto_Netto dialog = new Brutto_Netto())
            {
                // Checked is set without calling any handler, so only the tax-class handler below
                // may change it.
                UiFixture.Feld<RadioButton>(dialog, "rbKinderJa").Checked = true;
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbSteuerk").Value = Common_Base_Calc.Types.Enums.Lohnsteuerklasse.IV;
                UiFixture.Aufruf(dialog, "cbSteuerk_SelectedIndexChanged", dialog, EventArgs.Empty);
                Assert.True(UiFixture.Feld<RadioButton>(dialog, "rbKinderJa").Checked);
                // After switching to class IV, the child allowance combo must remain usable.
                Assert.True(UiFixture.Feld<Control>(dialog, "cbKinderfrei").Enabled);
            }
        }

        [Fact]
        public void BruttoNettoTakesTheFactorInClassIV()
        {
            using (Brutto_Netto dialog = new Brutto_Netto())
            {
                // Show is needed so that the panel's Visible reflects the dialog's state.
                dialog.Show();
                UiFixture.Feld<CurrencyInput>(dialog, "neBrutto").Value = 4000m;
                var steuerklasse = UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbSteuerk");
                steuerklasse.Value = Common_Base_Calc.Types.Enums.Lohnsteuerklasse.I;
                UiFixture.Aufruf(dialog, "cbSteuerk_SelectedIndexChanged", dialog, EventArgs.Empty);
                decimal lohnsteuerI = UiFixture.Feld<CurrencyInput>(dialog, "naLohn").Value;
                steuerklasse.Value = Common_Base_Calc.Types.Enums.Lohnsteuerklasse.IV;
                UiFixture.Aufruf(dialog, "cbSteuerk_SelectedIndexChanged", dialog, EventArgs.Empty);

                // The factor is offered in class IV; none entered, class IV is taxed as class I.
                Assert.True(UiFixture.Feld<Control>(dialog, "panelFaktor").Visible);
                Assert.True(lohnsteuerI > 0);
                // With no factor entered, class IV must produce the same wage tax as class I.
                Assert.Equal(lohnsteuerI, UiFixture.Feld<CurrencyInput>(dialog, "naLohn").Value);
            }
        }

        [Fact]
        public void InflationsrechnerShowsTheLossOfPurchasingPower()
        {
            using (Inflationsrechner dialog = new Inflationsrechner())
            {
                UiFixture.Feld<PercentageInput>(dialog, "neInflation").Value = 0.02m;
                // Both inputs get their Validated handler in turn. The table is read only after
                // the capital has been handled.
                UiFixture.Aufruf(dialog, "neInflation_Validated", dialog, EventArgs.Empty);
                UiFixture.Feld<CurrencyInput>(dialog, "neKapital").Value = 10000m;
                UiFixture.Aufruf(dialog, "neKapital_Validated", dialog, EventArgs.Empty);

                DataTable tabelle = (DataTable)UiFixture.Feld<Infragistics.Win.UltraWinGrid.UltraGrid>(dialog, "ultraGrid1").DataSource;
                Assert.Equal(10, tabelle.Rows.Count);
                // The tenth row (index 9) must match the closed form 10,000 / 1.02^10 ≈ 8,203.48,
                // compared to 2 decimal places.
                Assert.Equal(10000m / (decimal)Math.Pow(1.02, 10), (decimal)tabelle.Rows[9]["Wert zum Jahresende"], 2);
            }
        }

        [Fact]
        public void CostAverageGivesTheFixedAmountTheLowerAveragePrice()
        {
            using (CostAverageBenzin dialog = new CostAverageBenzin())
            {
                // Driver 1 spends a fixed amount and driver 2 buys a fixed number of litres. The
                // grid holds one row per period.
                UiFixture.Feld<CurrencyInput>(dialog, "neAusgabenFahrer1").Value = 120m;
                UiFixture.Feld<IntegerInput>(dialog, "neLiterFahrer2").Value = 80;
                DataTable tabelle = (DataTable)UiFixture.Feld<Infragistics.Win.UltraWinGrid.UltraGrid>(dialog, "gridAusgaben").DataSource;
                // Only the first two periods get these prices. The dialog's recomputation runs
                // once, after all inputs are in place.
                tabelle.Rows[0]["PreisProLiter"] = 1.20m;
                tabelle.Rows[1]["PreisProLiter"] = 1.80m;
                UiFixture.Aufruf(dialog, "eingabe_Validated", dialog, EventArgs.Empty);

                Ausgaben ausgaben = UiFixture.Feld<Ausgaben>(dialog, "ausgaben");
                // 120 / 1.20 gives exactly 100 litres for driver 1.
                Assert.Equal(100m, (decimal)tabelle.Rows[0]["LiterFahrer1"]);
                // 120 / 1.80 = 66.666…, which is stored rounded to 66.67 litres.
                Assert.Equal(66.67m, (decimal)tabelle.Rows[1]["LiterFahrer1"]);
                // 80 litres × 1.80 costs driver 2 144.
                Assert.Equal(144m, (decimal)tabelle.Rows[1]["AusgabenFahrer2"]);
                // These totals assume 12 rows: 12 × 120 spent by driver 1 and 12 × 80 litres
                // bought by driver 2.
                Assert.Equal(12 * 120m, ausgaben.SummeAusgabenFahrer1);
                Assert.Equal(12 * 80m, ausgaben.SummeLiterFahrer2);

                decimal durchschnitt1 = ausgaben.SummeAusgabenFahrer1 / ausgaben.SummeLiterFahrer1;
                decimal durchschnitt2 = ausgaben.SummeAusgabenFahrer2 / ausgaben.SummeLiterFahrer2;
                // The fixed amount buys more litres when the price is low, so driver 1's average
                // price per litre is lower.
                Assert.True(durchschnitt1 < durchschnitt2);
                // The label must show driver 1's average rounded to 3 decimals and formatted as
                // currency with 3 decimals in the current culture.
                Assert.Equal(string.Format("{0:C3}", Math.Round(durchschnitt1, 3)), UiFixture.Feld<UltraLabel>(dialog, "lblDurchschnittFahrer1").Text);
            }
        }
    }
}
