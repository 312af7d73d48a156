using System.IO;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Steema.TeeChart;
using Tool_Core.ASt.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Util;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_Core.FPR.Model.SzenarioDaten;
using Tool_Core.FPR.Types.Enums;
using Tool_Core.PVR.Model.Szenariodaten;
using Tool_Core.Riester.Model.SzenarioDaten;
using Tool_Core.RisikoAnalyse.Model.Szenariodaten;
using Tool_Core.WRR.Model.SzenarioDaten;
using Tool_Core.Ruerup.Model.SzenarioDaten;
using Xunit;

namespace Tool_Core.Tests
{
    /// <summary>
    /// The private provision and risk modules, calculated from a customer (born 1980, 4,000 a month,
    /// pension from 2047).
    /// </summary>
    [Collection("Tool")]
    public class VorsorgeModuleTests
    {
        private readonly ToolFixture fixture;

        public VorsorgeModuleTests(ToolFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void AStPassesTheChosenProductsPaymentsToTheFunds()
        {
            AStRechnerSzenario s = fixture.Oeffne<AStRechnerSzenario>("ASt");
            EmpfehlungRenteEinmalBeitrag e = s.getEmpfehlungRentenProdukteEinmalBeitrag();

            // The basic pension is the default product: the fund gets its net payments.
            Assert.Equal(e.getVersorgungsWegBasisrente().getNettobeitrag() * 12, e.getVersorgungsWegAktienFonds().getSparleistungAktuellesJahr());

            s.setSelectedRentenprodukt(Rentenprodukt.Klassische_Rentenversicherung);
            Assert.Equal(300m, e.getVersorgungswegKlassischeRente().getNettobeitrag());
            Assert.Equal(3600m, e.getVersorgungsWegAktienFonds().getSparleistungAktuellesJahr());
        }

        [Fact]
        public void AStFundLastsBeyondThePensionStartOnItsCapitalAfterTax()
        {
            AStRechnerSzenario s = fixture.Oeffne<AStRechnerSzenario>("ASt");
            EmpfehlungRenteEinmalBeitrag e = s.getEmpfehlungRentenProdukteEinmalBeitrag();
            VersorgungswegFondswechsel fonds = e.getVersorgungsWegAktienFonds();
            Assert.True(fonds.getKapitalNachSteuer() > 0m);
            Assert.True(fonds.getKapitalNachSteuer() < fonds.getKapitalVorSteuer());

            // As the break-even dialog sets it up: the basic pension's net payments go into the
            // chosen fund, whose capital after tax then pays the pension's net amounts.
            VersorgungsWegBasisrente rente = e.getVersorgungsWegBasisrente();
            BreakEvenAlter breakEven = s.getBreakEvenAlter();
            breakEven.setVersorgungswegRente(rente);
            breakEven.getVersorgungsWegInvestmentfonds().setValues(fonds.getRententyp(), rente.getNettobeitragAlleJahre(), s.AnzahlFondswechsel,
                fonds.EndjahrFondswechsel, fonds.FondswechselJahreManuellVorgeben, 0m,
                rente.getNettobeitragAlleJahre().get(0).getBetragswert() * rente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr(), true);
            Assert.True(breakEven.getAlterKapitalwertLeistungsphaseNull() > s.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
        }

        [Fact]
        public void RuerupAppliesTheDefaultRateToBothPensions()
        {
            RuerupSzenario s = fixture.Oeffne<RuerupSzenario>("Ruerup");
            int rentenbeginn = s.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

            // The basic pension is set to cost 300 a month net, so its gross is higher by the tax
            // saving; the classic pension saves the 3,600 itself.
            VersorgungsWegBasisrente basis = s.getVersorgungsWegBasisrente();
            Assert.Equal(300m, System.Math.Round(basis.getNettobeitrag(), 2));
            Assert.True(basis.getSparleistungAktuellesJahr() > 3600m);
            Assert.Equal(3600m, s.getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr());
            Assert.True(basis.getBruttoRenteJahrI(rentenbeginn) > s.getVersorgungswegKlassischeRente().getBruttoRenteJahrI(rentenbeginn));

            s.setDefaultSparrate(2400m);
            Assert.Equal(200m, System.Math.Round(s.getVersorgungsWegBasisrente().getNettobeitrag(), 2));
        }

        [Fact]
        public void RiesterOffersTheSubsidisedContract()
        {
            RiesterSzenario s = fixture.Oeffne<RiesterSzenario>("Riester");
            VersorgungsWegRiester riester = s.getVersorgungsWegRiester();
            int rentenbeginn = s.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

            Assert.True(riester.isSelektiert());
            Assert.Same(riester, s.getRentenprodukteAsList().get(0));
            Assert.Equal(2100m, riester.getMaximalFoerderbareSparleistung(VIPA.VI));
            Assert.True(riester.getBruttoRenteJahrI(rentenbeginn) > 0);
        }

        /// <summary>
        /// The tax-optimised contribution is the subsidised maximum (2,100 a year with the
        /// allowances), the allowance-optimised one the minimum own contribution for the full
        /// allowance, which a new contract starts with.
        /// </summary>
        [Fact]
        public void RiesterContributionFollowsTheChosenStrategy()
        {
            RiesterSzenario s = fixture.Oeffne<RiesterSzenario>("Riester");
            VersorgungsWegRiester riester = s.getVersorgungsWegRiester();
            Assert.Equal(Riesterauswahl.ZULAGENOPTIMIERT, riester.getRiesterauswahl(VIPA.VI));
            decimal zulagenoptimiert = riester.getBruttobeitrag();

            riester.setRiesterauswahl(VIPA.VI, Riesterauswahl.STEUEROPTIMIERT);
            decimal steueroptimiert = riester.getBruttobeitrag();
            Assert.True(zulagenoptimiert > 0);
            Assert.True(steueroptimiert > zulagenoptimiert);
        }

        [Fact]
        public void FPRFindsBreakEvenAndTheYieldAfterTax()
        {
            FPRSzenario s = fixture.Oeffne<FPRSzenario>("FPR");
            VersorgungsWegBasisrente basis = s.getVersorgungsWegBasisrente();
            decimal netto = basis.getNettorendite();

            // The net payouts first reach the net contributions at the break-even age.
            Assert.False(s.getBreakEventNichtErreicht());
            Assert.True(s.getBreakEvenRentenSumme() >= basis.getNettoBeitraege());
            Assert.Equal(67 + s.getBreakEvenAnzahlJahre() - 1, s.getBreakEvenAlter());

            // A savings product must earn the net yield grossed up by the flat-rate tax.
            decimal satz = s.getRenditeMinderungSteuer() / s.getRenditeVorSteuer();
            Assert.Equal(netto, System.Math.Round(s.getRenditeNachSteuer(), 10));
            Assert.Equal(System.Math.Round(netto / (1 - satz), 10), System.Math.Round(s.getRenditeVorSteuer(), 10));

            s.setIndividuelleRenditeVorSteuer(0.04m);
            s.setRenditevorgabe(Renditevorgabe.INDIVIDUELL);
            Assert.Equal(0.04m, s.getRenditeVorSteuer());
            Assert.Equal(System.Math.Round(0.04m * (1 - satz), 6), System.Math.Round(s.getRenditeNachSteuer(), 6));
        }

        [Fact]
        public void FenleBexDerivesTheProductContributionsFromTheTaxSaving()
        {
            // The default mode derives the contributions from the net cost.
            FenleBexSzenario s = fixture.Oeffne<FenleBexSzenario>("FenleBex");
            var ersparnis = new SteuerersparnisService(new InputSteuerersparnis(s.getKunde())).getOutputSteuerersparnis();
            decimal gesamt = ListHelper.getJahresWertBetragDatum(ersparnis.getGesamtersparnis(), s.getVersorgungsWegBasisrente().getVersicherungsbeginnVI());

            var produkte = s.getRentenProdukteAlle(gesamt, ersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                ersparnis.getSteuerersparnisAlterseinkuenftegesetz(), ersparnis.getGesamtErsparnisSchnitt());

            // In this mode Riester is left out. The basic pension is derived up to the deductible
            // maximum of 2020 (25,046) and costs less net than gross; the classic pension has no
            // tax effect.
            Assert.Equal(3, produkte.size());
            Assert.Contains(s.getVersorgungsWegBasisrente(), produkte);
            decimal basis = s.getVersorgungsWegBasisrente().getSparleistungAktuellesJahr();
            Assert.InRange(basis, 1m, 25046m);
            Assert.True(s.getVersorgungsWegBasisrente().getNettobeitrag() * 12 < basis);
            decimal klassisch = s.getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr();
            Assert.True(klassisch > 0);
            Assert.Equal(klassisch, System.Math.Round(s.getVersorgungswegKlassischeRente().getNettobeitrag() * 12, 2));
        }

        [Fact]
        public void WRRComparesHomeOwnershipWithAndWithoutRiester()
        {
            VersorgungsWegWohnRiester w = fixture.Oeffne<WRRSzenario>("WRR").getVersorgungsWegWohnRiester();
            // As the person screen does: the purchase gets its minimum price.
            w.init();
            Assert.Equal(50000m, w.getImmobilienpreis());

            // The Riester contract saves towards the subsidised maximum, and the subsidy lowers
            // the loan needed and leaves an advantage.
            decimal sparleistung = ListHelper.getJahresWertBetragDatum(w.getSparleistungAnsparphaseAlleJahre_BausparvertragMitRiester(), w.getAnsparStartJahr().getYear());
            Assert.InRange(sparleistung, 1m, 2100m);
            Assert.True(w.getDarlehenssumme_BausparvertragMitRiester() < w.getDarlehenssumme_BausparvertragOhneRiester());
            Assert.True(w.getWohnRiesterVorteil_RiesterRentenVertrag() > 0m);
        }

        [Fact]
        public void ELLERELFinancesTheRunningCostsInRetirement()
        {
            ELLERELDaten d = fixture.Oeffne<ELLERELSzenario>("ELLEREL").getELLERELDaten();
            d.setAktuelleNebenkosten(3000m);
            d.setNebenkostenSteigerung(0.02m);

            // 3,000 growing 2 % a year until 2047; the needed contribution buys a pension that
            // covers them.
            Assert.Equal(3000m * (decimal)System.Math.Pow(1.02, 27), d.getNebenkostenRentenbeginnJahr(), 0);
            decimal benoetigt = d.getSparleistungBenoetigt();
            Assert.InRange(d.getBruttorenteRentenBeginnJahr() - d.getNebenkostenRentenbeginnJahr(), -1m, 1m);

            d.setAktuelleNebenkosten(6000m);
            Assert.Equal(2 * benoetigt, d.getSparleistungBenoetigt(), 2);
        }

        [Fact]
        public void ELLERELCountsYearlyAndOneOffItemsOnceAYear()
        {
            ELLERELDaten d = fixture.Oeffne<ELLERELSzenario>("ELLEREL").getELLERELDaten();
            // 150 heating a month, 240 property tax a year and a one-off 100 for the chimney.
            d.getNebenkostenDetailliertData().get(0).setNebenkosten(150m);
            d.getNebenkostenDetailliertData().get(0).setZahlungsweise(Zahlungsweise.MONATLICH);
            d.getNebenkostenDetailliertData().get(4).setNebenkosten(240m);
            d.getNebenkostenDetailliertData().get(4).setZahlungsweise(Zahlungsweise.JAEHRLICH);
            d.getNebenkostenDetailliertData().get(6).setNebenkosten(100m);
            d.getNebenkostenDetailliertData().get(6).setZahlungsweise(Zahlungsweise.EINMALZAHLUNG);
            Assert.Equal(1800m + 240m + 100m, d.getNebenkostenDetailliertGesamt());
        }

        [Fact]
        public void PVRGivesTheCareGapOverTheHighRiskPeriod()
        {
            PVRSzenario s = fixture.Oeffne<PVRSzenario>("PVR");
            s.setBestehendePflegeabsicherung_PflegestufeI(500m);

            // Monthly care costs of 1,891 less 500 cover, for five years.
            Assert.Equal(1891m, s.getGesamtkosten());
            Assert.Equal(1391m, s.getPflegelueckeMonatlichIMitBestand());
            Assert.Equal(83460m, s.getPflegelueckeInsgesamt());

            s.setBestehendePflegeabsicherung_PflegestufeI(2000m);
            Assert.Equal(0m, s.getPflegelueckeInsgesamt());
        }

        [Fact]
        public void RisikoAnalyseGivesTheCoverForDisabilityAndDeath()
        {
            RisikoAnalyseDaten d = fixture.Oeffne<RisikoAnalyseSzenario>("RisikoAnalyse").getRisikoAnalyseDaten();
            d.setEinnahmenBFA(1200m);
            d.setEinnahmenPBU(800m);
            d.setAusgabenLeben(2500m);
            d.setAusgabenNeben(500m);
            d.setVersicherungTodVorhanden(100000m);

            // Disability keeps the occupational-disability income, death does not.
            Assert.Equal(1000m, d.getAbsicherungBU());
            Assert.Equal(1800m, d.getAbsicherungTod());
            Assert.Equal(360000m, d.getVersicherungTod());
            Assert.Equal(260000m, d.getBenoetigteAbsicherungTod());
        }

        [Fact]
        public void BRASANORComparesTheAnnuityLoanWithLoanPlusPensionInsurance()
        {
            BRASANORSzenario s = fixture.Oeffne<BRASANORSzenario>("BRASANOR");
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

            // The insurance pays out the loan after tax; the interest-only route is then cheaper.
            Rentenversicherung rv = s.getRentenversicherung();
            Assert.Equal(Rentenversicherung.StatusBerechnung.ERFOLGREICH, rv.getBerechnungsStatus());
            Assert.True(rv.getNoetigeAblaufleistungVersicherung() > 100000m);
            Assert.True(s.getFestDarlehenUndVersicherung().getProzentSummeMinderaufwand() > 0m);

            // The print chart: interest and repayment bars and the net cost line, one point a year.
            Chart chart = ChartFactoryBRASANOR.createBarChartBRASANOR(d.getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre(), null, true);
            Assert.Equal(3, chart.Series.Count);
            Assert.Equal(20, chart.Series[0].YValues.Value.Length);
            using (MemoryStream png = new MemoryStream())
            {
                chart.Export.Image.PNG.Width = 600;
                chart.Export.Image.PNG.Height = 450;
                chart.Export.Image.PNG.Save(png);
                Assert.True(png.Length > 0);
            }
        }

        [Theory]
        [InlineData("BRINONO")]
        [InlineData("DRAMEVAN")]
        [InlineData("VER")]
        [InlineData("RSP")]
        public void SettingsChangesRecalculateTheScenario(string modul)
        {
            Szenario s = fixture.Oeffne<Szenario>(modul);
            int aenderungen = 0;
            DataChanged zaehler = delegate { aenderungen++; };
            s.registerDataChangedEvent(zaehler);

            UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().doDataChangedEvent();

            s.deregisterDataChangedEvent(zaehler);
            Assert.True(aenderungen > 0);
        }
    }
}
