/*
 * Drives the loan, running-cost, pension-insurance, care, risk and preset screens through the
 * shared UIFixture and checks that the values shown agree with the scenario model behind them.
 * Each test creates a fresh customer for one module with NeuerKunde, opens the screens it needs
 * with Zeige in the order a user would, and reads fields with Feld or Wert. Model values are set
 * directly on the scenario before the screen that calculates from them is opened. The VP test
 * works without the fixture and applies the user presets to a newly created customer.
 */
using System;
using System.Windows.Forms;
using Common_Core.UserConfig;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.RisikoAnalyse.Model.Szenariodaten;
using Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten;
using Common_Base_Calc.Types.Enums;
using Xunit;

namespace Tool_UI.Tests
{
    /// <summary>
    /// Loan with pension insurance, home running costs, care and risk analysis and the presets of
    /// the VP edition, each opened on a new customer and calculated by its screens.
    /// </summary>
    [Collection("UI")]
    public class WeitereModuleTests
    {
        /// <summary>
        /// Shared by every test of the "UI" collection, so xUnit runs these tests one after another
        /// rather than side by side.
        /// </summary>
        private readonly UIFixture fixture;

        public WeitereModuleTests(UIFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void BRASANORSetsTheLoanByTheClientsAgeAndComparesTheInterest()
        {
            // Every test starts from a new customer so that scenario values left by another test
            // cannot leak in.
            var kunde = fixture.NeuerKunde("BRASANOR");
            fixture.Zeige(0);
            // Opening the loan data gives the new loan at least 1,000 per year of its term.
            fixture.Zeige(1);
            // The scenario is read only after screen 1 is open, because opening that screen fills
            // in the loan data asserted next.
            BRASANORSzenario s = (BRASANORSzenario)kunde.getSzenario();
            // A term of 20 years, for example, must give an amount of 20,000.
            Assert.Equal(s.getDarlehensangaben().getLaufzeit() * 1000m, s.getDarlehensangaben().getDarlehensbetrag());
            // Both loan types get the same 3 % before and after the fixed period, so the
            // recommendation compares them at equal rates.
            foreach (Darlehen darlehen in new[] { s.getDarlehensangaben().getAnnuitaetenDarlehen(), s.getDarlehensangaben().getFestDarlehen() })
            {
                darlehen.setZinssatzNominal(0.03m);
                darlehen.setZinssatzNachFestschreibung(0.03m);
            }
            // Screen 3 is opened after the rates are set, so it calculates with them.
            Control empfehlung = fixture.Zeige(3);
            decimal zinsen = s.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen();
            // A zero sum would mean no calculation took place, and the equality below would then
            // pass on empty values.
            Assert.True(zinsen > 0);
            // The annuity loan's interest total must reach the recommendation field unchanged.
            Assert.Equal(zinsen, UIFixture.Wert(empfehlung, "neSummeZinsenAnnuitaet"));
        }

        [Fact]
        public void BRASANORAcceptsCompleteLoanDataWithIdenticalValues()
        {
            var kunde = fixture.NeuerKunde("BRASANOR");
            fixture.Zeige(0);
            Control finanzierung = fixture.Zeige(1);
            BRASANORSzenario s = (BRASANORSzenario)kunde.getSzenario();
            // Identical values for both loans, a fixed period shorter than the term and every rate
            // given: the loan data are complete.
            Assert.True(s.getDarlehensangaben().isIdentischeWerte());
            // The fixed period must differ from the term; otherwise the loan data would not show
            // the shorter-period case that needs both rates.
            Assert.NotEqual(s.getDarlehensangaben().getLaufzeit(), s.getDarlehensangaben().getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre());
            s.getDarlehensangaben().getAnnuitaetenDarlehen().setZinssatzNominal(0.03m);
            s.getDarlehensangaben().getAnnuitaetenDarlehen().setZinssatzNachFestschreibung(0.03m);
            // Validation runs on the financing screen itself, through its UIBasis base, after only
            // the annuity loan's two rates are set.
            Assert.True(((Common_UI.ApplicationImplementation.Base.UIBasis)finanzierung).validateControl().IsValid());
        }

        [Fact]
        public void BRASANORKeepsTheEditedInsuranceStart()
        {
            var kunde = fixture.NeuerKunde("BRASANOR");
            fixture.Zeige(0);
            fixture.Zeige(1);
            Control rentenversicherung = fixture.Zeige(2);
            // The start-date editor is looked up by its control name on the insurance screen.
            var beginn = UIFixture.Feld<Infragistics.Win.UltraWinEditors.UltraDateTimeEditor>(rentenversicherung, "datumBeginn");
            // Entering and leaving the start date stores it and shows the stored date again.
            UIFixture.Validiere(beginn);
            BRASANORSzenario s = (BRASANORSzenario)kunde.getSzenario();
            // After validation the editor and the model hold the same date.
            Assert.Equal(s.getRentenversicherung().getBeginnRentenversicherung().getDateTime(), beginn.Value);
        }

        [Fact]
        public void ELLERELFinancesTheRunningCostsWithABasicPension()
        {
            var kunde = fixture.NeuerKunde("ELLEREL");
            fixture.Zeige(0);
            ELLERELSzenario s = (ELLERELSzenario)kunde.getSzenario();
            // The running-cost items are edited on the model before the item dialog opens, so the
            // dialog starts from these values.
            ELLERELDaten d = s.getELLERELDaten();
            // The running costs given item by item: 150 heating a month and 240 property tax a
            // year make the current costs of 2,040 a year once the items are confirmed.
            d.getNebenkostenDetailliertData().get(0).setNebenkosten(150m);
            // Item 0 is switched to monthly, giving 150 × 12 = 1,800. Item 4 keeps its default
            // payment mode, and the expected 2,040 holds only if that default is yearly: 1,800 +
            // 240.
            d.getNebenkostenDetailliertData().get(0).setZahlungsweise(Zahlungsweise.MONATLICH);
            d.getNebenkostenDetailliertData().get(4).setNebenkosten(240m);
            // The dialog works on the scenario itself; the using block disposes it once OK has
            // been clicked.
            using (NebenkostenDetailliert detailliert = new NebenkostenDetailliert(s))
            {
                detailliert.Show();
                // The total is taken over only through the OK button, so the assertion after the
                // block depends on this click.
                detailliert.btnOk.PerformClick();
            }
            Assert.Equal(2040m, d.getAktuelleNebenkosten());
            Control ausfinanzierung = fixture.Zeige(3);
            // A positive saving need shows that the costs led to a calculation on the financing
            // screen.
            Assert.True(d.getSparleistungBenoetigt() > 0);
            // The screen shows the monthly contribution, that is, the yearly need divided by 12.
            Assert.Equal(d.getSparleistungBenoetigt() / 12, UIFixture.Wert(ausfinanzierung, "neNoetigerSparbeitrag"));
        }

        [Fact]
        public void ELLERELKeepsTheConsultationDateWhenTheFieldIsCleared()
        {
            var kunde = fixture.NeuerKunde("ELLEREL");
            // The date is remembered before the evaluation screen opens, so any change made by the
            // screen shows up as a difference.
            DateTime datum = kunde.getSzenario().getBeratungsDatum().getDateTime();
            Control auswertung = fixture.Zeige(4);
            // The user empties the date field and leaves it.
            Infragistics.Win.UltraWinEditors.UltraDateTimeEditor beratungsdatum =
                UIFixture.Feld<Infragistics.Win.UltraWinEditors.UltraDateTimeEditor>(auswertung, "Beratungsdatum");
            // A null value is how the editor holds an empty field.
            beratungsdatum.Value = null;
            UIFixture.Validiere(beratungsdatum);
            // An emptied field leaves the stored consultation date as it was instead of clearing
            // it.
            Assert.Equal(datum, kunde.getSzenario().getBeratungsDatum().getDateTime());
        }

        [Fact]
        public void PVRShowsTheConsultationDate()
        {
            var kunde = fixture.NeuerKunde("PVR");
            Control auswertung = fixture.Zeige(0);
            // Screen 0 shows the scenario's consultation date as soon as it opens.
            Assert.Equal(kunde.getSzenario().getBeratungsDatum().getDateTime(),
                UIFixture.Feld<Infragistics.Win.UltraWinEditors.UltraDateTimeEditor>(auswertung, "Beratungsdatum").Value);
        }

        [Fact]
        public void RASumsIncomeAndExpenses()
        {
            var kunde = fixture.NeuerKunde("RA");
            RisikoAnalyseDaten d = ((RisikoAnalyseSzenario)kunde.getSzenario()).getRisikoAnalyseDaten();
            // The values are set before screen 0 opens, so the screen's sums are built from them.
            d.setEinnahmenBFA(1200m);
            d.setEinnahmenPBU(800m);
            d.setAusgabenLeben(2500m);
            Control risikodaten = fixture.Zeige(0);
            // The income sum is 1,200 + 800 = 2,000.
            Assert.Equal(2000m, UIFixture.Wert(risikodaten, "neEinnahmeSumme1"));
            // The expenses are compared with the model's own total, which the screen must pass
            // through unchanged.
            Assert.Equal(d.getSummeAusgaben(), UIFixture.Wert(risikodaten, "neAusgabenSumme1"));
        }

        [Fact]
        public void VPPresetsANewCustomerFromTheUserDefaults()
        {
            // The customer is created through the customer registry and initialised without any
            // module screen.
            var kunde = Common_Core.Model.Kundendaten.Kundenverwaltung.getInstance().erzeugeNeuenKunden();
            kunde.init();
            new Tool_UI.VP.Application.VoreinstellungenNeuKunde().setVoreinstellungenNeukunde(kunde);
            var vorgaben = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            // The state comes from the general data of the presets.
            Assert.Equal(vorgaben.getAllgemeineDaten().getBundesland(), kunde.getBundesland());
            // The customer gets its own WohnRiester object; sharing the preset instance would let
            // later edits to the customer change the user defaults.
            Assert.NotSame(vorgaben.getWohnRiester(), kunde.getBerechnungsparameter().getWohnRiester());
        }
    }
}
