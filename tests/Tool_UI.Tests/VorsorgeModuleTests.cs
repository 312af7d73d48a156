/*
 * Opens the provision modules on a new customer from the shared UIFixture and checks single result
 * fields against the scenario's outputs or the tax utility. Where no exact value is compared, the
 * test checks a sign or a range. Some later screens are opened only to check that they can be
 * built from the customer the earlier screens set up.
 */
using System;
using System.Windows.Forms;
using Common_Core.Util;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Tool_Core.FPR.Model.SzenarioDaten;
using Tool_Core.Riester.Model.SzenarioDaten;
using Tool_Core.Ruerup.Model.SzenarioDaten;
using Tool_Core.WRR.Model.SzenarioDaten;
using Xunit;

namespace Tool_UI.Tests
{
    /// <summary>
    /// The provision modules (gap analysis, basic and Riester pensions, tax saving, home Riester),
    /// each opened on a new customer and calculated by its screens.
    /// </summary>
    [Collection("UI")]
    public class VorsorgeModuleTests
    {
        private readonly UIFixture fixture;

        public VorsorgeModuleTests(UIFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void AStShowsTheTaxOnTheIncome()
        {
            var kunde = fixture.NeuerKunde("ASt");
            Control einkommen = fixture.Zeige(0);
            // The marginal tax rate computed for the customer must be the one shown on the income
            // screen.
            Assert.Equal(SteuerUtil.getGrenzsteuersatzGesamtHeute(kunde), UIFixture.Wert(einkommen, "neGrenzsteuersatzAnsparphase"));
            Assert.InRange(UIFixture.Wert(einkommen, "neMonatsnettoeinkommen"), 2000m, 4000m);
        }

        [Fact]
        public void BRINONOFindsThePensionGapAndThePlan()
        {
            fixture.NeuerKunde("BRINONO");
            fixture.Zeige(0);
            // Index 2 is "Versorgungsluecke"; index 4, "Umsetzung", is only opened.
            Control luecke = fixture.Zeige(2);
            // A 40-year-old earning 4,000 a month without private provision has a capital need.
            Assert.True(UIFixture.Wert(luecke, "neKapitalbedarf") > 0);
            fixture.Zeige(4);
        }

        [Fact]
        public void DRAMEVANShowsThePensionNeedAtRetirement()
        {
            fixture.NeuerKunde("DRAMEVAN");
            Control bedarf = fixture.Zeige(0);
            Assert.True(UIFixture.Wert(bedarf, "neRentenbedarfRentenbeginn") > 0);
            // Index 2 is "Umsetzung" and is only opened.
            fixture.Zeige(2);
        }

        [Fact]
        public void FPRComparesTheYieldBeforeTax()
        {
            var kunde = fixture.NeuerKunde("FPR");
            fixture.Zeige(0);
            // Index 2 is "Renditevergleich"; the "Beitragsvorgabe" page at index 1 is skipped.
            Control renditevergleich = fixture.Zeige(2);
            Assert.Equal(((FPRSzenario)kunde.getSzenario()).getRenditeVorSteuer(), UIFixture.Wert(renditevergleich, "neRenditeVorSteuer"));
        }

        [Fact]
        public void FenleBexShowsTheTaxRatesAndTheNetCostOfEachRoute()
        {
            var kunde = fixture.NeuerKunde("FenleBex");
            fixture.Zeige(0);
            Control empfehlung = fixture.Zeige(1);
            Assert.Equal(SteuerUtil.getGrenzsteuersatzGesamtHeute(kunde), UIFixture.Wert(empfehlung, "neGSTAnsparphase"));
            // The net cost page fills the basic-pension tab through the route it is given.
            Control nettoaufwand = fixture.Zeige(2);
            Assert.True(UIFixture.Wert(nettoaufwand, "neBruttobeitrag") >= 0);
        }

        [Fact]
        public void RRPShowsTheMaximumBasicPensionContribution()
        {
            var kunde = fixture.NeuerKunde("RRP");
            fixture.Zeige(0);
            Control empfehlung = fixture.Zeige(1);
            decimal hoechstbeitrag = ((RuerupSzenario)kunde.getSzenario()).getVersorgungsWegBasisrente().getMaximaleSparleistung();
            // A positive maximum keeps the equality below from passing with two zeros.
            Assert.True(hoechstbeitrag > 0);
            Assert.Equal(hoechstbeitrag, UIFixture.Wert(empfehlung, "neMaximalerJahresBeitrag"));
        }

        [Fact]
        public void TELRIDEXRecommendsWithTheInflation()
        {
            var kunde = fixture.NeuerKunde("TELRIDEX");
            fixture.Zeige(0);
            Control empfehlung = fixture.Zeige(1);
            Assert.Equal(((RiesterSzenario)kunde.getSzenario()).getRentenbedarf().getInflation(), UIFixture.Wert(empfehlung, "neInflationsrate"));
        }

        [Fact]
        public void VERShowsTheTaxSavingOfTheProvision()
        {
            fixture.NeuerKunde("VER");
            Control ersparnis = fixture.Zeige(0);
            Assert.True(UIFixture.Wert(ersparnis, "naSteuerersparnisAlterseinkuenftegesetzGesamt") > 0);
            // Index 1, "Wiederanlage", is only opened.
            fixture.Zeige(1);
        }

        [Fact]
        public void WRRShowsTheSubsidisedMaximum()
        {
            var kunde = fixture.NeuerKunde("WRR");
            fixture.Zeige(0);
            // Index 3 is "WRRVorteil"; pages 1 and 2 are skipped.
            Control vorteil = fixture.Zeige(3);
            decimal hoechstbetrag = ((WRRSzenario)kunde.getSzenario()).getVersorgungsWegWohnRiester().getSparleistungMaximalFoerderbarAktuellesJahr();
            Assert.Equal(hoechstbetrag, UIFixture.Wert(vorteil, "naWohnRiesterHoechstbetrag"));
        }

        [Fact]
        public void TALVANEXShowsTheSurvivorsNeed()
        {
            fixture.NeuerKunde("TALVANEX");
            Control bedarf = fixture.Zeige(0);
            Assert.True(UIFixture.Wert(bedarf, "neHibliBedarf") > 0);
        }

        [Fact]
        public void RALNODORShowsTheLifetimeIncome()
        {
            fixture.NeuerKunde("RALNODOR");
            fixture.Zeige(0);
            Control lebenseinkommen = fixture.Zeige(1);
            // The client's column (the partner's stays hidden) sums the gross income up to the pension.
            decimal summe = 0;
            // Find returns every field of this name on the page, and the largest amount is kept.
            foreach (Control feld in lebenseinkommen.Controls.Find("neLebensarbeitseinkommen", true))
            {
                summe = Math.Max(summe, UIFixture.Betrag(feld));
            }
            // With 27 × 48,000 = 1,296,000, the sum must lie between 1,296,000 and twice that,
            // 2,592,000.
            Assert.InRange(summe, 27 * 48000m, 27 * 48000m * 2);
        }
    }
}
