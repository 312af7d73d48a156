/*
 * Runs the social insurance modules from start to finish on scenarios that the shared fixture
 * opens. Each test gets a new customer and scenario, sets inputs, runs the module's calculation
 * (berechneAlles, berechneDaten or BKVService.Calculate) and then reads the outputs, so outputs
 * are only checked after that call. The BKV tests add employees to the scenario and then pass the
 * scenario's own settings to the service one argument at a time. One test counts DataChanged
 * callbacks registered on a scenario. Another passes a raw imported table straight to the employee
 * generator.
 */
using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;
using Tool_Core.BKV.Generator;
using Tool_Core.BKV.Model.Interfaces;
using Tool_Core.BKV.Model.Szenariodaten;
using Tool_Core.BKV.Model.Types;
using Tool_Core.BKV.Service;
using Tool_Core.BKV.Service.Output;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Xunit;

namespace Tool_Core.Tests
{
    /// <summary>
    /// The health, care and company health insurance modules, calculated from a customer in 2020.
    /// </summary>
    [Collection("Tool")]
    public class SozialversicherungModuleTests
    {
        private readonly ToolFixture fixture;

        /// <summary>
        /// xUnit passes in the single fixture instance shared by the whole "Tool" collection, so
        /// every test here runs against the same application context.
        /// </summary>
        public SozialversicherungModuleTests(ToolFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void ALVOVIAPricesAPensionerCompulsorilyAndVoluntarily()
        {
            ALVOVIASzenario s = fixture.Oeffne<ALVOVIASzenario>("ALVOVIA");
            // Index 0 of each income list must already exist on a newly opened scenario; these
            // lines only fill in amounts.
            s.getEinnahmeGesetzlRente().setEinnahme(1500m);
            s.getEinnahmenVBEZ_NurBAV().get(0).setEinnahme(300m);
            s.getEinnahmenSonstige().get(0).setEinnahme(200m);
            // The compulsory and voluntary outputs below are read only after this calculation.
            s.berechneAlles();

            // Pensioners' insurance: 7.85 % of the pension, 15.7 % of the company pension above the
            // 159.25 allowance and 3.3 % care of both; the pension insurer adds 7.3 % of the pension.
            CalcOutput pflicht = s.getOutputGKVPVPflichtversichert();
            Assert.Equal(199.26m, pflicht.getEigenanteil());
            // The pension insurer's share: 7.3 % of the 1,500 pension is 109.50.
            Assert.Equal(109.50m, pflicht.getAnteilRVTraeger());
            Assert.Equal(pflicht.getEigenanteil() + pflicht.getAnteilRVTraeger(), pflicht.getGesamtbeitrag());

            // A voluntary member pays alone, on the other income too.
            CalcOutput freiwillig = s.getOutputGKVPVFreiwilligVersichert();
            Assert.Equal(0m, freiwillig.getAnteilRVTraeger());
            Assert.Equal(freiwillig.getGesamtbeitrag(), freiwillig.getEigenanteil());
            // The compulsory base is 1,500 pension plus 300 company pension, which is 1,800; the
            // 200 of other income is left out here.
            Assert.Equal(1800m, s.getSumBeitragspflichtigeEinnPflicht());
            // The voluntary base also counts the 200 of other income, so 1,800 plus 200 gives
            // 2,000.
            Assert.Equal(2000m, s.getSumBeitragspflichtigeEinnFreiwillig());
        }

        [Fact]
        public void ALVOVIAChargesNothingOnVBEZWhenWageAndPensionFillTheCeiling()
        {
            // 3,000 wage and 2,500 pension pass the 4,687.50 ceiling: VBEZ on top adds nothing.
            ALVOVIASzenario s = fixture.Oeffne<ALVOVIASzenario>("ALVOVIA");
            s.getEinnahmeArbeitsentgelt().setEinnahme(3000m);
            s.getEinnahmeGesetzlRente().setEinnahme(2500m);
            s.berechneAlles();
            // The first calculation, without VBEZ, gives the baseline total that the second run is
            // compared with.
            decimal ohneVBEZ = s.getOutputGKVPVPflichtversichert().getGesamtbeitrag();

            s.getEinnahmenVBEZ_OhneBAV().get(0).setEinnahme(500m);
            // Calculated again so that the comparison sees the added 500 of VBEZ.
            s.berechneAlles();
            Assert.Equal(ohneVBEZ, s.getOutputGKVPVPflichtversichert().getGesamtbeitrag());
        }

        [Fact]
        public void KVNRGivesTheStatutoryContributionAndItsTaxAdvantage()
        {
            KVNRSzenario s = fixture.Oeffne<KVNRSzenario>("KVNR");
            // The outputs read below are filled in by this call.
            s.berechneDaten();

            // 4,000 a month: 15.7 % health and 3.3 % care insurance (childless), half each borne by
            // the employee, less the tax advantage of the deductible part.
            IOutputKVNRService aktuell = s.getPersonenDatenKVNR_VI().getOutputKVNRServices()[0];
            // 4,000 a month times 12 is 48,000, and 19 % of that (15.7 % plus 3.3 %) is 9,120.
            Assert.Equal(9120m, aktuell.getGKV().getBeitrag());
            // The expected value is worked out from the same output's deductible amount and
            // marginal rate, so this checks the rule (rounded product) and not a fixed amount.
            Assert.Equal(MathUtilsJN.roundDefault(aktuell.getAbzugsfaehigerKVPVBeitrag() * aktuell.getGrenzsteuersatz()), aktuell.getSteuervorteil());
            // 4,620 is the employee's share of the contribution before the tax advantage is taken
            // off.
            Assert.Equal(4620m - aktuell.getSteuervorteil(), aktuell.getEigenanteil());
        }

        [Fact]
        public void KVNRReportsAChangedTariffNameToTheScenario()
        {
            KVNRSzenario s = fixture.Oeffne<KVNRSzenario>("KVNR");
            KVNRDaten daten = s.getPersonenDatenKVNR_VI().getKVNRDaten().get(0);
            // This first value is set before the listener is registered, so it is not counted;
            // only the change further down is.
            daten.setTarifbezeichnung("Komfort");
            int aenderungen = 0;
            // The anonymous delegate ignores its arguments and only counts how often it is called.
            DataChanged zaehler = delegate { aenderungen++; };
            s.registerDataChangedEvent(zaehler);

            daten.setTarifbezeichnung("Komfort Plus");

            s.deregisterDataChangedEvent(zaehler);
            // The test only requires at least one notification, not exactly one.
            Assert.True(aenderungen > 0);
        }

        [Fact]
        public void WELDEBEXTakesPrivatePremiumsAndOtherPensionExpenses()
        {
            // Opened with 7,000 a month instead of the fixture's default gross salary.
            WELDEBEXSzenario s = fixture.Oeffne<WELDEBEXSzenario>("WELDEBEX", 7000m);
            PersonenDatenKVNR vi = s.getPersonenDatenKVNR_VI();
            vi.getKVNRDaten().get(0).setBeitragPrivateKV(6000m);
            vi.getKVNRDaten().get(0).setBeitragPrivatePV(600m);
            s.berechneDaten();

            IOutputKVNRService privat = vi.getOutputKVNRServices()[0];
            // 6,000 of health premium plus 600 of care premium gives 6,600.
            Assert.Equal(6600m, privat.getPKV().getGesamtbeitrag_MitKinder());
            Assert.Equal(MathUtilsJN.roundDefault(privat.getAbzugsfaehigerKVPVBeitrag() * privat.getGrenzsteuersatz()), privat.getSteuervorteil());
            Assert.Equal(6600m - privat.getSteuervorteil(), privat.getEigenanteil());
            // Unemployment insurance at the 6,900 ceiling: 1.2 % for twelve months.
            Assert.Equal(993.60m, s.getSummeSonstigeVorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON));
        }

        [Fact]
        public void BKVCostsTheEmployerTheCappedPremiumPlusSocialCharges()
        {
            BKVSzenario s = fixture.Oeffne<BKVSzenario>("BKV");
            // Tarife.xml: BKV3 with partial financing costs 37.50 a month at 30 to 39.
            Assert.Equal(37.5m, s.getGesamtBeitrag(35, Tariftyp.COMFORT, Finanzierung.TEILFINANZIERUNG));

            Mitarbeiter ma = new Mitarbeiter();
            ma.setGeburtsdatum(new DateTimeJN(1985, 1, 1));
            ma.setBruttogehalt(3000m);
            ma.setKrankenversicherung(Krankenversicherung.GKV);
            ma.setLohnsteuerklasse(Lohnsteuerklasse.I);
            ma.setBundesland(Bundesland.BaWue);
            s.getMitarbeiter().add(ma);
            s.setFinanzierung(Finanzierung.TEILFINANZIERUNG);
            // The employer's share is capped at 20 a month, which is below the 37.50 tariff
            // premium.
            s.setAGAnteilBKV(20m);

            // The service gets the scenario's settings one argument at a time: the boolean passed
            // is the negation of isKostenuebernahmeInEuro, and the date is the context's
            // calculation date set by the fixture.
            IOutputBKV o = new BKVService().Calculate(s.getMitarbeiter(), s.getTarife(), s.getTarifTyp(), s.getFinanzierung(), s.getAGAnteilBKV(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum(), !s.isKostenuebernahmeInEuro(), s.getKunde().getBundesland(), s.isKombiVorsorgePro());

            // The employer pays at most 20 of the 37.50 a month, and social charges on it.
            Assert.Equal(240m, o.getSummeVersicherungsbeitraege());
            IOutputBKVDaten normal = o.getOutput(BerechnungsTarget.BKV);
            // Only a range is checked for the employer's social charges, not an exact amount.
            Assert.InRange(normal.getSVAGAnteil(), 40m, 50m);
            Assert.Equal(240m + normal.getSVAGAnteil(), normal.getAufwandVorSteuern());
            // At a 30 % tax rate the cost after tax is 70 % of the cost before tax.
            Assert.Equal(normal.getAufwandVorSteuern() * 0.7m, normal.getAufwandNachSteuern(0.3m));
        }

        [Fact]
        public void BKVCalculatesAStaffOfPrivatelyInsuredEmployeesOnly()
        {
            BKVSzenario s = fixture.Oeffne<BKVSzenario>("BKV");
            Mitarbeiter ma = new Mitarbeiter();
            ma.setGeburtsdatum(new DateTimeJN(1985, 1, 1));
            ma.setBruttogehalt(3000m);
            ma.setKrankenversicherung(Krankenversicherung.PRIVAT);
            ma.setLohnsteuerklasse(Lohnsteuerklasse.I);
            ma.setBundesland(Bundesland.BaWue);
            s.getMitarbeiter().add(ma);

            // Calculated with the scenario's default tariff type, financing and employer share.
            IOutputBKV o = new BKVService().Calculate(s.getMitarbeiter(), s.getTarife(), s.getTarifTyp(), s.getFinanzierung(), s.getAGAnteilBKV(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum(), !s.isKostenuebernahmeInEuro(), s.getKunde().getBundesland(), s.isKombiVorsorgePro());

            // Without statutorily insured employees there is no flat-rate tax to pay.
            Assert.Equal(0m, o.getOutput(BerechnungsTarget.ESTG).getAufwandLST());
        }

        [Fact]
        public void BKVImportTakesTaxClassSixAsRomanNumeralOrDigit()
        {
            fixture.Oeffne<BKVSzenario>("BKV");
            // An imported employee table: the header row, then one employee per row.
            IListJN<IListJN<object>> daten = new ListJN<IListJN<object>>();
            // Each string becomes a one-cell row: first the header naming the tax class column,
            // then two employees, one written as "VI" and one as "6".
            foreach (string zelle in new[] { "Lohnsteuerklasse", "VI", "6" })
            {
                IListJN<object> zeile = new ListJN<object>();
                zeile.add(zelle);
                daten.add(zeile);
            }

            // The first row is treated as the header, so the two later rows give employees 0 and
            // 1.
            IListJN<IMitarbeiter> mitarbeiter = new MitarbeiterGenerator().generateMitarbeiter(daten);
            Assert.Equal(Lohnsteuerklasse.VI, mitarbeiter.get(0).getLohnsteuerklasse());
            // Both spellings lead to the same enum value.
            Assert.Equal(Lohnsteuerklasse.VI, mitarbeiter.get(1).getLohnsteuerklasse());
        }
    }
}
