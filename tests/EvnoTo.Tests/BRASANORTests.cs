using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Xunit;

namespace EvnoTo.Tests
{
    public class BRASANORTests : EvnoTest
    {
        public BRASANORTests(EvnoFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// Paid monthly or as one single premium: both the capital a premium buys and the premium a
        /// payout needs are quoted.
        /// </summary>
        [Theory]
        [InlineData(Zahlungsweise.MONATLICH)]
        [InlineData(Zahlungsweise.EINMALZAHLUNG)]
        public void LoanPlusPensionIsQuotedWithTheGnpEngine(Zahlungsweise zahlungsweise)
        {
            BRASANORSzenarioSyraNor s = fixture.Oeffne<BRASANORSzenarioSyraNor>("BRASANOR");
            Darlehensangaben d = s.getDarlehensangaben();
            d.setDarlehensbetrag(100000m);
            d.setLaufzeit(20);
            foreach (Darlehen darlehen in new[] { d.getAnnuitaetenDarlehen(), d.getFestDarlehen() })
            {
                darlehen.setZinssatzNominal(0.03m);
                darlehen.setFestschreibungZinsSatzJahre(20);
                darlehen.setZinssatzNachFestschreibung(0.03m);
                darlehen.setZahlungsweise(Zahlungsweise.MONATLICH);
            }

            // The customer's pension insurance is quoted locally by the GNP engine through BriroBex:
            // the premium needed for the payout that repays the loan after tax, and the capital
            // the engine projects for it.
            Rentenversicherung rv = s.getRentenversicherung();
            Assert.IsType<RentenversicherungCL>(rv);
            rv.setZahlungsweise(zahlungsweise);
            Assert.Equal(Rentenversicherung.StatusBerechnung.ERFOLGREICH, rv.getBerechnungsStatus());
            Assert.True(rv.getNoetigeAblaufleistungVersicherung() > 100000m);
            Assert.True(rv.getSummeNoetigeBeitraegeVersicherung() > 0m);
            Assert.True(rv.getPrognostiziertesKapitalVersicherung() >= rv.getNoetigeAblaufleistungVersicherung());
        }
    }
}
