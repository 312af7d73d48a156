using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.ArbGR.Output;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Adapter.Steuer;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.BAVArbG.Model.SzenarioDaten;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.UKR.Model.Adapter.BreakEven;
using Tool_Core.UKR.Model.Adapter.KapitalAuszahlung;
using Tool_Core.UKR.Model.Adapter.RenditeVergleich;
using Tool_Core.UKR.Model.SzenarioDaten;
using Tool_Core.UKR.Types.Enums;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Service;
using Tool_Core.VALNENO.Service.Output;
using Tool_Core.VSB.Model.Szenariodaten;
using Xunit;

namespace Tool_Core.Tests
{
    /// <summary>
    /// The company pension modules: employer savings, salary conversion, collective offers and the
    /// support-fund yield comparison.
    /// </summary>
    [Collection("Tool")]
    public class BAVModuleTests
    {
        private readonly ToolFixture fixture;

        public BAVModuleTests(ToolFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void BAVArbGSumsTheEmployerSavingsOfAWageBand()
        {
            var bav = fixture.Oeffne<BAVArbGSzenario>("BAVArbG").getBAVArbG();
            bav.setAnzahlMA_VerdienstZwischenParagraph100_BBGKV(10);
            bav.setBruttoentgeltumwandlung(1200m);
            bav.setRententyp(Rententyp.DIREKTVERSICHERUNG_NACH_72);

            // 10 employees just under the health ceiling, half of them converting 100 a month:
            // the employer saves 9.3 % pension, 1.2 % unemployment, 7.85 % health and 1.53 care
            // insurance for twelve months.
            IOutputArbGR o = bav.getOutputArbGR();
            Assert.Equal(558m, o.getSummeRV());
            Assert.Equal(72m, o.getSummeAV());
            Assert.Equal(471m, o.getSummeKV());
            Assert.Equal(91.80m, o.getSummePV());
            Assert.Equal(1192.80m, o.getSVErsparnis());
            Assert.Equal(o.getErsparnisVorSteuer() - o.getUnternehmenssteuer(), o.getErsparnisNachSteuer());
        }

        [Fact]
        public void BAVCheckTurnsThePresetNetContributionIntoProductContributions()
        {
            EmpfehlungBAV empfehlung = fixture.Oeffne<BAVCheckSzenario>("BAVCheck").getEmpfehlungBAVProdukte();
            empfehlung.setNettobeitragVorgegeben(1200m);

            // The classic pension has no tax effect: its gross equals the net of 100 a month. The
            // basic pension takes the preset as it is and costs less net through the tax saving.
            Assert.Equal(1200m, empfehlung.getVersorgungswegKlassischeRente().getSparleistungAktuellesJahr());
            Assert.Equal(100m, empfehlung.getVersorgungswegKlassischeRente().getNettobeitrag());
            Assert.Equal(1200m, empfehlung.getVersorgungsWegBasisrente().getSparleistungAktuellesJahr());
            Assert.InRange(empfehlung.getVersorgungsWegBasisrente().getNettobeitrag(), 1m, 99m);
        }

        private static void Bruttoumwandlung(BAVGRSzenario2 s, decimal betrag)
        {
            s.getKunde().getInteressent().setBerufsgruppe(Berufsgruppe.ArbeitnehmerSV);
            PersonBAVGR person = s.getPersonBAVGR(VIPA.VI);
            person.setAusgewaehlterWeg1(Rententyp.DIREKTVERSICHERUNG_NACH_72);
            person.getBAVVorschlag(1).setBeitragsvorgabe(Beitragsvorgabe.Bruttoumwandlung);
            person.getBAVVorschlag(1).setBruttoumwandlung(betrag);
        }

        [Fact]
        public void BAVGR2ConvertsSalaryFreeOfTaxAndSocialCharges()
        {
            BAVGRSzenario2 s = fixture.Oeffne<BAVGRSzenario2>("BAVGR2");
            Bruttoumwandlung(s, 100m);
            IOutputBAV o = s.berechneBAV(s.getKunde(), VIPA.VI, 1);

            // 100 of 4,000 converted: pension insurance falls by 9.30, wage tax falls too, and the
            // net cost is the drop in take-home pay.
            Assert.Equal(100m, o.getProduktbeitrag());
            Assert.Equal(372m, o.getOutputBAV_VorUmwandlung().getRVBeitragAN());
            Assert.Equal(362.70m, o.getOutputBAV_NachUmwandlung().getRVBeitragAN());
            Assert.True(o.getOutputBAV_NachUmwandlung().getLST() < o.getOutputBAV_VorUmwandlung().getLST());
            Assert.Equal(o.getOutputBAV_VorUmwandlung().getNettoauszahlung() - o.getOutputBAV_NachUmwandlung().getNettoauszahlung(), o.getNettobeitrag());
            Assert.InRange(o.getNettobeitrag(), 40m, 50m);
        }

        [Theory]
        [InlineData(Rententyp.UK_BAV, 250, 250)]
        [InlineData(Rententyp.DIREKTVERSICHERUNG_NACH_72, 276, 0)]
        public void BAVGR2SecondPathCountsTheFirstPathsContributionsByItsRoute(Rententyp weg1, decimal svFrei363, decimal svFreiUKDZ)
        {
            // Waiving the subsidy, path 1 converts 250 into weg1 and path 2 another 250 into a
            // direct insurance on top of it. Path 1 in a support fund leaves path 2 its SV-free
            // room; path 1 in a direct insurance shares it, and the 4 % limit of 276 caps both.
            BAVGRSzenario2 s = fixture.Oeffne<BAVGRSzenario2>("BAVGR2");
            PersonBAVGR person = s.getPersonBAVGR(VIPA.VI);
            person.setBAVGR2Variante(BAVGR2Variante.VERZICHT_AUF_BKZ);
            Bruttoumwandlung(s, 250m);
            person.setAusgewaehlterWeg1(weg1);
            person.setAusgewaehlterWeg2(Rententyp.DIREKTVERSICHERUNG_NACH_72);
            person.getBAVVorschlag(2).setBeitragsvorgabe(Beitragsvorgabe.Bruttoumwandlung);
            person.getBAVVorschlag(2).setBruttoumwandlung(250m);
            IOutputBAV_Umwandlung weg2 = s.berechneBAV(s.getKunde(), VIPA.VI, 2, s.berechneBAV(s.getKunde(), VIPA.VI, 1)).getOutputBAV_NachUmwandlung();
            Assert.Equal(svFrei363, weg2.getBAVBeitrag363ANSVFrei());
            Assert.Equal(svFreiUKDZ, weg2.getBeitragBAVUKDZANSVFrei());
        }

        [Fact]
        public void VSBAddsTheSalaryIncreaseAndEmployerSubsidiesToTheConversion()
        {
            VSBSzenario s = fixture.Oeffne<VSBSzenario>("VSB");
            Bruttoumwandlung(s, 100m);
            s.setGehaltserhoehung(100m);
            s.setProzentualerAGZuschuss(0.2m);
            s.setFixerAGZuschuss(30m);
            IOutputBAV o = s.berechneBAV(s.getKunde(), VIPA.VI, 1);

            // The employer pays the increase of 100, 20 % of it and 30 fixed on top of the 100.
            Assert.Equal(150m, s.getAgZuschussKumuliert());
            Assert.Equal(150m, o.getOutputBAV_NachUmwandlung().getBAVBeitragAG());
            Assert.Equal(250m, o.getProduktbeitrag());
        }

        [Fact]
        public void VALNENOCalculatesThreeProposalsForAnEmployee()
        {
            fixture.Oeffne<VALNENOSzenario>("VALNENO");
            Mitarbeiter m = new Mitarbeiter();
            m.setName("Muster");
            m.setVorname("Max");
            m.setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            m.setBundesland(Bundesland.BaWue);
            m.setLohnsteuerklasse(Lohnsteuerklasse.I);
            m.setBruttogehalt(48000m);
            m.setKrankenversicherung(Krankenversicherung.GKV);
            m.setRentenbeginnalter(67);
            m.setBeitragsvorgabeV1(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV1(600m);
            m.setBeitragsvorgabeV2(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV2(1200m);
            m.setBeitragsvorgabeV3(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV3(2400m);

            IOutputVALNENO o = new VALNENOService().Calculate(m, Rententyp.DIREKTVERSICHERUNG_NACH_72, false);

            // The yearly conversions become monthly product contributions; each is paid by the net
            // cost plus the tax and social savings.
            decimal[] monatlich = { 50m, 100m, 200m };
            BerechnungsTarget[] vorschlaege = { BerechnungsTarget.VORSCHLAG1, BerechnungsTarget.VORSCHLAG2, BerechnungsTarget.VORSCHLAG3 };
            for (int i = 0; i < 3; i++)
            {
                IOutputVALNENODaten d = o.getOutput(vorschlaege[i]);
                Assert.Equal(monatlich[i], d.getProduktbeitrag());
                Assert.True(d.getSteuerersparnis() > 0);
                Assert.Equal(d.getProduktbeitrag(), d.getNettoaufwand() + d.getSteuerersparnis() + d.getSVErsparnis());
            }
        }

        [Fact]
        public void VALNENOCalculatesAnEmployeeInTaxClassVIWithAChildAllowance()
        {
            fixture.Oeffne<VALNENOSzenario>("VALNENO");
            Mitarbeiter m = new Mitarbeiter();
            m.setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            m.setBundesland(Bundesland.BaWue);
            m.setLohnsteuerklasse(Lohnsteuerklasse.VI);
            m.getLohndaten().setKinderfreibetrag(1m);
            m.setBruttogehalt(24000m);
            m.setKrankenversicherung(Krankenversicherung.GKV);
            m.setRentenbeginnalter(67);
            m.setBeitragsvorgabeV1(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            m.setEntgeltumwandlungV1(600m);

            // Class VI has no child allowances, so the stored one is not passed to the wage tax.
            IOutputVALNENO o = new VALNENOService().Calculate(m, Rententyp.DIREKTVERSICHERUNG_NACH_72, false);
            Assert.Equal(50m, o.getOutput(BerechnungsTarget.VORSCHLAG1).getProduktbeitrag());
        }

        [Fact]
        public void UKRPaysTheSupportFundOutAsPensionOrLumpSum()
        {
            // The configuration offers the support fund route.
            var wege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            wege.setVersorgungswegBAVUnterstuetzungskasseSupported(true);
            try
            {
                UKRSzenario s = fixture.Oeffne<UKRSzenario>("UKR");
                var uk = s.getVersorgungsWegBAVUnterstuetzungskasse();

                // The preset 500 a month of gross conversion go into the fund and pay out as a
                // pension with a yield after tax.
                Assert.Equal(6000m, uk.getSparleistungAktuellesJahr());
                Assert.True(uk.getNettorendite() > 0m);

                // Paid out as a lump sum at pension start, the capital bears tax and, as the
                // pensioner's company pension, health and care contributions.
                decimal kapital = uk.getAngespartesKapitalVI();
                var service = new KapitalAuszahlungService(new InputKapitalAuszahlung(s.getKunde(),
                    s.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear(), kapital));
                service.calculate();
                IOutputKapitalAuszahlung o = service.getOutputKapitalAuszahlung();
                Assert.True(o.getSteuer() > 0m);
                Assert.True(o.getSozial() > 0m);
                Assert.Equal(kapital - o.getSteuer() - o.getSozial(), o.getKapitalNetto());
            }
            finally
            {
                wege.setVersorgungswegBAVUnterstuetzungskasseSupported(false);
            }
        }

        [Fact]
        public void UKRBreakEvenListsTheNetPensionOfEveryPayoutYear()
        {
            // 1,000 net a year from 2047 for five years against 2,500 of net contributions.
            IListJN<Leistungsphase> phasen = new ListJN<Leistungsphase>();
            for (int jahr = 2047; jahr <= 2051; jahr++)
            {
                Leistungsphase phase = new Leistungsphase();
                phase.setAuszahlungsjahr(jahr);
                phase.setNettorente(1000m);
                phasen.add(phase);
            }
            IOutputBreakEven o = new BreakEvenService(new InputBreakEven(new DateTimeJN(1980, 5, 17), phasen, 2500m, 2047)).getOutputBreakEven();

            // Break-even in the third year at 69; the cumulative series still runs to 71.
            Assert.Equal(69, o.getBreakEvenAlter());
            Assert.Equal(3000m, o.getBreakEvenRentenSumme());
            Assert.Equal(5, o.getNettorenten().size());
            Assert.Equal(71, o.getNettorenten().get(4).getKey());
            Assert.Equal(5000m, o.getNettorenten().get(4).getValue());
        }

        [Fact]
        public void UKRComparesTheYieldWithASavingsProduct()
        {
            UKRSzenario s = fixture.Oeffne<UKRSzenario>("UKR");
            decimal satz = new SteuerService(new InputSteuer(s.getKunde())).getOutput().getAbgeltungsteuersatz();

            // A savings product must earn the net yield grossed up by the flat-rate tax.
            IOutputRenditeVergleich sparprodukt = new RenditeServiceVergleich(
                new InputRenditeVergleich(s.getKunde(), 0.03m, Renditevorgabe.SPARPRODUKT, s.getIndividuelleRenditeVorSteuer())).getOutputRendite();
            Assert.Equal(0.03m / (1 - satz), sparprodukt.getRenditeVorSteuer());
            Assert.Equal(0.03m, System.Math.Round(sparprodukt.getRenditeNachSteuer(), 10));

            // An individual yield before tax loses the tax.
            IOutputRenditeVergleich individuell = new RenditeServiceVergleich(
                new InputRenditeVergleich(s.getKunde(), 0.03m, Renditevorgabe.INDIVIDUELL, 0.04m)).getOutputRendite();
            Assert.Equal(0.04m, individuell.getRenditeVorSteuer());
            Assert.Equal(0.04m * (1 - satz), individuell.getRenditeNachSteuer());
        }
    }
}
