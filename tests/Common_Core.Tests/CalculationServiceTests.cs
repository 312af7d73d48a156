/*
 * Integration tests that run each calculation service and check its output against figures
 * recomputed inside the test. Most tests take a customer from the shared CoreFixture through
 * NeuerKunde, wrap it with a VIPA role and a year or date in an input object, build the service
 * and read its getters. The gross/net, saving-time and cost-block tests build their inputs
 * directly. LohnsteuerMonat2020 rebuilds the 2020 monthly wage tax, giving the wage tax and
 * gross/net tests one reference. The tariff finder test writes rating data to configuration files
 * and reloads UserConfigManager to read them.
 */
using System;
using System.Data;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Adapter.Biometrie;
using Common_Core.Model.Adapter.Biometrie.Input;
using Common_Core.Model.Adapter.BruttoNetto;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Adapter.Lebenserwartung;
using Common_Core.Model.Adapter.Lebenserwartung.Input;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types;
using Common_Base.Config;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Util;
using Xunit;
using ZaldeNor.Biometrie.Output;
using ZaldeNor.GRV.Output;
using ZaldeNor.Lebenserwartung.Output;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Tariffinder.Output;
using ZaldeNor.Versorgungsluecke.Output;
using ZaldeNor.Zeitdaten.Output;

namespace Common_Core.Tests
{
    /// <summary>
    /// Each calculation service of the advisory program, fed from a customer as the screens do.
    /// The customer (see CoreFixture) earns 4,000 a month in Baden-Wuerttemberg, calculation date
    /// 1 March 2020.
    /// </summary>
    [Collection("Core")]
    public class CalculationServiceTests
    {
        /// <summary>
        /// Shared by every class in the Core collection: xUnit creates it once and passes it to the
        /// constructor.
        /// </summary>
        private readonly CoreFixture fixture;

        public CalculationServiceTests(CoreFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void SteuerServiceAppliesThe2020TariffSoliAndChurchTax()
        {
            Kunde kunde = fixture.NeuerKunde();
            // The tax service runs for the year 2020 on the customer's data.
            IOutputSteuer steuer = new SteuerService(new InputSteuer(kunde, 2020)).getOutput();

            // Only the wage counts, less the 1,000 allowance for work expenses.
            Assert.Equal(47000m, steuer.getSummeEinkuenfteVI());
            decimal zve = steuer.getZVEinkommen();
            // Less about 8,000 of pension, health and care contributions and the church tax paid.
            Assert.InRange(zve, 36000m, 39000m);
            // Income tax 2020 between 14,533 and 57,051: (212.02 z + 2,397) z + 972.79.
            decimal z = (zve - 14532m) / 10000m;
            // The tariff is floored to whole euros. For a taxable income of 37,000, z = 2.2468 and
            // the formula gives 7,428.68, so the tax is 7,428.
            Assert.Equal(Math.Floor((212.02m * z + 2397m) * z + 972.79m), steuer.getJahressteuer());
            // Soli and church tax are compared at cents, as 5.5 % and 8 % of the income tax.
            Assert.Equal(Math.Round(steuer.getJahressteuer() * 0.055m, 2), Math.Round(steuer.getSolidaritaetszuschlag(), 2));
            Assert.Equal(Math.Round(steuer.getJahressteuer() * 0.08m, 2), Math.Round(steuer.getKirchensteuer(), 2));
        }

        [Fact]
        public void ChoosingAnOwnCurrentTaxRateReportsTheCustomerChanged()
        {
            Kunde kunde = fixture.NeuerKunde();
            int meldungen = 0;
            // Counts change notifications; the single setter call below has to raise exactly one.
            kunde.registerDataChangedEvent(() => meldungen++);
            kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtHeuteEingegeben(true);
            Assert.Equal(1, meldungen);
        }

        [Fact]
        public void AnEmployeePaysAllFourContributionsAndTheWageTax2020()
        {
            Kunde kunde = fixture.NeuerKunde();
            SozialversicherungService sv = new SozialversicherungService(new InputSozialversicherung(kunde, VIPA.VI, 2020));

            // Employee shares of 4,000 a month: unemployment 1.2 %, pension 9.3 %, health 7.3 % +
            // 0.55 %, care 1.525 % + 0.25 % without children.
            Assert.Equal(48.00m, sv.getOutputAV().getBeitragAN());
            // Each share is 4,000 times its rate: 372 for pension, 4,000 · 7.85 % = 314 for health
            // and 4,000 · 1.775 % = 71 for care.
            Assert.Equal(372.00m, sv.getOutputRV().getBeitragAN());
            Assert.Equal(314.00m, sv.getOutputGKV().getBeitragAN());
            Assert.Equal(71.00m, sv.getOutputPV().getBeitragAN());
            // The unemployment share is split evenly, so the employer also pays 48.
            Assert.Equal(sv.getOutputAV().getBeitragAN(), sv.getOutputAV().getBeitragAG());

            OutputLohnsteuer lohnsteuer = new LohnsteuerService(new InputLohnsteuer(kunde, VIPA.VI, new DateTimeJN(2020, 3, 1), Zahlungsweise.MONATLICH, true)).getOutputLohnsteuer();
            // The care rate of 1.775 % includes the childless surcharge. getLSTLZZ is in cents, so
            // the expected 673.16 euros becomes 67,316.
            Assert.Equal(LohnsteuerMonat2020(0.01775m) * 100m, lohnsteuer.getLSTLZZ());
        }

        [Theory]
        [InlineData(2014)]
        [InlineData(2015)]
        [InlineData(2016)]
        [InlineData(2017)]
        [InlineData(2018)]
        [InlineData(2019)]
        public void EarlierYearsChargeHealthAndCareByMembership(int jahr)
        {
            // 4,000 a month: a compulsory member, health and care shared with the employer.
            Kunde kunde = fixture.NeuerKunde();
            // Built before the salary change below, from the fixture's 4,000 a month.
            SozialversicherungService pflicht = new SozialversicherungService(new InputSozialversicherung(kunde, VIPA.VI, jahr));
            Assert.True(pflicht.getOutputGKV().getBeitragAN() > 0m && pflicht.getOutputGKV().getBeitragAG() > 0m);
            Assert.True(pflicht.getOutputPV().getBeitragAN() > 0m && pflicht.getOutputPV().getBeitragAG() > 0m);

            // 7,000 a month, above the ceiling: a voluntary member pays more health insurance.
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(7000m, 12m);
            // The same customer object, now earning 7,000, is read by a new service for the same
            // year.
            SozialversicherungService freiwillig = new SozialversicherungService(new InputSozialversicherung(kunde, VIPA.VI, jahr));
            Assert.True(freiwillig.getOutputGKV().getBeitragAN() > pflicht.getOutputGKV().getBeitragAN());
        }

        [Fact]
        public void ChangingTheJobGroupSetsTheHealthInsuranceOfTheNewGroup()
        {
            Kunde kunde = fixture.NeuerKunde();
            // The reset sets the health insurance status that belongs to the new job group:
            // statutory for an employee, private for a civil servant.
            BerufsgruppenHelper.resetNachBerufsgruppenwechsel(kunde, VIPA.VI, Berufsgruppe.ARBEITNEHMER_ANGESTELLTER);
            Assert.Equal(Krankenversicherung.GESETZLICH, kunde.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung());
            BerufsgruppenHelper.resetNachBerufsgruppenwechsel(kunde, VIPA.VI, Berufsgruppe.BEAMTER);
            Assert.Equal(Krankenversicherung.PRIVAT, kunde.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung());
        }

        /// <summary>
        /// Wage tax of a month of 4,000 in 2020, class I, statutory pension and health insurance,
        /// after the published program flow: the Vorsorgepauschale is the pension part (80 % of
        /// 9.3 %) plus health (7.55 %) and care of 48,000, rounded up; less 1,000 work expenses
        /// and 36 special expenses this gives the taxable income for the 2020 tariff.
        /// </summary>
        private static decimal LohnsteuerMonat2020(decimal pflegeSatzAN)
        {
            // The pension part is 48,000 · 0.8 · 0.093 = 3,571.2. With care at 1.775 %, health and
            // care add 4,476, so the rounded-up sum is 8,048.
            decimal vsp = Math.Ceiling(48000m * 0.8m * 0.093m + 48000m * (0.0755m + pflegeSatzAN));
            // 1,036 is the 1,000 for work expenses plus 36 for special expenses. With 8,048 this
            // leaves 24,384 above 14,532, so z = 2.4384.
            decimal z = (48000m - 1036m - vsp - 14532m) / 10000m;
            // The tariff gives 8,078.26 a year, floored to 8,078.
            decimal jahressteuer = Math.Floor((212.02m * z + 2397m) * z + 972.79m);
            // A twelfth, floored to cents: 807,800 / 12 = 67,316.67 gives 673.16. With care at
            // 1.525 % the same steps give 676.58.
            return Math.Floor(jahressteuer * 100m / 12m) / 100m;
        }

        [Fact]
        public void LohnsteuerServiceGivesMonthlyAndYearlyWageTax()
        {
            Kunde kunde = fixture.NeuerKunde();
            DateTimeJN datum = new DateTimeJN(2020, 3, 1);
            OutputLohnsteuer monat = new LohnsteuerService(new InputLohnsteuer(kunde, VIPA.VI, datum, Zahlungsweise.MONATLICH, true)).getOutputLohnsteuer();
            OutputLohnsteuer jahr = new LohnsteuerService(new InputLohnsteuer(kunde, VIPA.VI, datum, Zahlungsweise.JAEHRLICH, true)).getOutputLohnsteuer();

            // Amounts come in cents: a month of 4,000 pays a few hundred euros, a year twelve times that.
            Assert.InRange(monat.getLSTLZZ(), 40000m, 100000m);
            // The yearly tax may differ from twelve monthly amounts by at most 1,200 cents either
            // way.
            Assert.InRange(jahr.getLSTLZZ(), monat.getLSTLZZ() * 12 - 1200m, monat.getLSTLZZ() * 12 + 1200m);
            // LSTLZZ and SOLZLZZ are in cents, hence the division by 100; church tax is already in
            // euros. Their sum is the total wage tax.
            Assert.Equal(monat.getLSTLZZ() / 100m + monat.getSOLZLZZ() / 100m + monat.getKirchensteuer(), monat.getLohnsteuerGesamt());
        }

        [Fact]
        public void BruttoNettoServiceTakesTaxAndContributionsOffTheGross()
        {
            // The job group and pension scheme the gross/net dialog starts with.
            IInputBruttoNetto input = new InputBruttoNetto(new DateTimeJN(2020, 1, 1), Zahlungsweise.MONATLICH, 4000m,
                Bundesland.BaWue, 1m, true, 0m, Lohnsteuerklasse.I, 0m, 0m, new DateTimeJN(1980, 1, 1),
                Krankenversicherung.KV, Berufsgruppe.MITGLIEDSTAAT_EU_OHNE_KV_UND_PFLEGEVERS_PFLICHT_AG, Pflichtversorgung.GEWERBESTEUER,
                true, BerechnungsOptionBruttoNetto.Netto, 0m);
            // The Netto option computes the net pay from the given gross of 4,000.
            IOutputBruttoNetto netto = new BruttoNettoService(input).getOutput();

            Assert.Equal(4000m, netto.getBrutto());
            // An employee pays all four contributions: unemployment 1.2 %, pension 9.3 %, health
            // 7.85 % and care, with children, 1.525 %.
            Assert.Equal(48.00m, netto.getAV());
            Assert.Equal(372.00m, netto.getRV());
            // Health and care together: 4,000 · (7.85 % + 1.525 %) = 375.
            Assert.Equal(375.00m, netto.getKVPV());
            // Without the childless surcharge the reference helper gives 676.58 euros a month.
            Assert.Equal(LohnsteuerMonat2020(0.01525m), netto.getLohnsteuer());
            // The net is the gross less every tax and contribution the output reports.
            Assert.Equal(netto.getBrutto() - netto.getLohnsteuer() - netto.getSolidaritaetszuschlag() - netto.getKirchensteuer()
                - netto.getKVPV() - netto.getRV() - netto.getAV(), netto.getNetto());

            // The other way round a target net is met by searching the gross.
            IInputBruttoNetto ziel = new InputBruttoNetto(new DateTimeJN(2020, 1, 1), Zahlungsweise.MONATLICH, netto.getNetto(),
                Bundesland.BaWue, 1m, true, 0m, Lohnsteuerklasse.I, 0m, 0m, new DateTimeJN(1980, 1, 1),
                Krankenversicherung.KV, Berufsgruppe.ARBEITNEHMER_VOLLZEIT, Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT,
                true, BerechnungsOptionBruttoNetto.Brutto, 0m);
            // The Brutto option takes the net just computed as its target and has to find a gross
            // within one euro of 4,000, even with another job group and pension scheme.
            Assert.InRange(new BruttoNettoService(ziel).getOutput().getBrutto(), 3999m, 4001m);
        }

        [Fact]
        public void AMinijobberWhoIsNotExemptTopsUpThePension()
        {
            // 450 a month, not exempt from pension insurance: the employee pays the rest of
            // 18.6 % above the employer's flat 15 %.
            IInputBruttoNetto input = new InputBruttoNetto(new DateTimeJN(2020, 1, 1), Zahlungsweise.MONATLICH, 450m,
                Bundesland.BaWue, 1m, false, 0m, Lohnsteuerklasse.I, 0m, 0m, new DateTimeJN(1980, 1, 1),
                Krankenversicherung.KV, Berufsgruppe.EMPFAENGER_MINIJOB, Pflichtversorgung.NICHT_BEFREIT_RV_WAHLABRECHNUNG,
                true, BerechnungsOptionBruttoNetto.Netto, 0m);
            // The employee's top-up is 450 · (18.6 % − 15 %) = 450 · 3.6 % = 16.20.
            Assert.Equal(16.20m, new BruttoNettoService(input).getOutput().getRV());
        }

        [Fact]
        public void ASecondJobInClassSixPaysItsWageTaxEvenWithChildren()
        {
            // The gross/net dialog lets class VI keep children; class VI has no child allowances.
            IOutputBruttoNetto mitKind = new BruttoNettoService(new InputBruttoNetto(new DateTimeJN(2020, 1, 1), Zahlungsweise.MONATLICH, 2000m,
                Bundesland.BaWue, 1m, false, 1m, Lohnsteuerklasse.VI, 0m, 0m, new DateTimeJN(1980, 1, 1),
                Krankenversicherung.KV, Berufsgruppe.ARBEITNEHMER_VOLLZEIT, Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT,
                true, BerechnungsOptionBruttoNetto.Netto, 0m)).getOutput();
            // Same input as above except the value just before the tax class, which is 0 instead
            // of 1.
            IOutputBruttoNetto ohneKind = new BruttoNettoService(new InputBruttoNetto(new DateTimeJN(2020, 1, 1), Zahlungsweise.MONATLICH, 2000m,
                Bundesland.BaWue, 1m, false, 0m, Lohnsteuerklasse.VI, 0m, 0m, new DateTimeJN(1980, 1, 1),
                Krankenversicherung.KV, Berufsgruppe.ARBEITNEHMER_VOLLZEIT, Pflichtversorgung.NURGESETZLICHRENTENVERSICHERT,
                true, BerechnungsOptionBruttoNetto.Netto, 0m)).getOutput();
            Assert.True(ohneKind.getLohnsteuer() > 0m);
            // Equal tax in both runs shows the children value has no effect in class VI.
            Assert.Equal(ohneKind.getLohnsteuer(), mitKind.getLohnsteuer());
        }

        [Fact]
        public void TheEmployerSavesHealthAndCareOnAConversionOfAStatutoryMember()
        {
            // 200 a month converted from 4,000, well under the tax-free limit: the employer's
            // social insurance falls by its shares of pension, unemployment, health and care, and
            // the employer passes that saving on.
            Kunde kunde = fixture.NeuerKunde();
            // With this flag the employer passes its social insurance saving on, and
            // getAGBeitragSVErsparnis reports it.
            kunde.getSzenario().getBAVAGDaten(VIPA.VI).setWeitergabeAGSVErsparnis(true);
            IOutputBAV bav = new BAVService(new InputBAV(kunde, VIPA.VI, new DateTimeJN(2020, 1, 1),
                Beitragsvorgabe.EntgeltumwandlungBetragsgarantie, Rententyp.BAV_dz, 200m, 0m, 0m, 0m), false).getOutputBAV();
            // The employer's saving is its total contributions before the conversion minus its
            // total after it.
            decimal ersparnisAG = bav.getOutputBAV_VorUmwandlung().getSVGesamtAG() - bav.getOutputBAV_NachUmwandlung().getSVGesamtAG();
            // The employer's pension, unemployment, general health and care rates alone, 19.325 %
            // of 200, come to 38.65, which is above 30.
            Assert.True(ersparnisAG > 30m);
            Assert.Equal(ersparnisAG, bav.getAGBeitragSVErsparnis());
        }

        [Fact]
        public void LebenserwartungServiceDatesPensionAndDeathFromTheLifeTable()
        {
            Kunde kunde = fixture.NeuerKunde();
            // Computed for the fixture's female customer with a pension age of 67.
            IOutputLebenserwartung frau = new LebenserwartungService(new InputLebenserwartung(kunde, VIPA.VI, 67, -1)).getOutputLebenserwartung();

            // Born 17 May 1980: pension from the month after the 67th birthday.
            Assert.Equal(0, new DateTimeJN(2047, 6, 1).compareDate(frau.getRentenbeginnDatum()));
            Assert.InRange(frau.getStatistischeLebenserwartung(), 15, 25);
            // The year of death is the pension start year plus the expectancy in whole years.
            Assert.Equal(2047 + frau.getStatistischeLebenserwartung(), frau.getTodesDatum().getYear());

            kunde.getInteressent().setGeschlecht(Geschlecht.Mensch_maennlich);
            IOutputLebenserwartung mann = new LebenserwartungService(new InputLebenserwartung(kunde, VIPA.VI, 67, -1)).getOutputLebenserwartung();
            // Switching the same customer to male has to give a shorter expectancy.
            Assert.True(mann.getStatistischeLebenserwartung() < frau.getStatistischeLebenserwartung());
        }

        [Fact]
        public void GRVServiceCarriesAKnownPensionUntilDeath()
        {
            Kunde kunde = fixture.NeuerKunde();
            GesetzlicheRente rente = new GesetzlicheRente(VersorgungswegType.GRV_ALTERSRENTE);
            rente.setKunde(kunde);
            rente.setVipa(VIPA.VI);
            rente.setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente.RENTENINFORMATION);
            // With RENTENINFORMATION the standard pension is given as a known 1,500 instead of
            // being derived.
            rente.setBekannteGesetzlicheRegelaltersrente(1500m);

            IOutputGRV grv = new GRVService(new InputGRV(kunde, VIPA.VI, rente)).getOutputGRV();

            Assert.Equal(1500m, grv.getGesetzlicheRegelaltersrente());
            Assert.Equal(67, grv.getAlterRenteneintrittGRV());
            // The first entry keeps the given 1,500; the third is already higher, so the amount
            // grows in later years.
            Assert.Equal(1500m, grv.getGesetzlicheAltersrente().get(0).getBetragswert());
            Assert.True(grv.getGesetzlicheAltersrente().get(2).getBetragswert() > 1500m);
        }

        [Fact]
        public void AContractPensionGrowsWithItsRateInTheYearsAfterItsStart()
        {
            Kunde kunde = fixture.NeuerKunde();
            VersorgungswegBestand vertrag = new VersorgungswegBestand(VersorgungswegType.DIREKTVERSICHERUNG);
            vertrag.setVipa(VIPA.VI);
            // The contract is attached to the customer's pension situation before its figures are
            // set.
            kunde.getVersorgungssituation().addVersorgungsweg(vertrag);
            vertrag.setBruttorenteStartJahr(12000m);
            vertrag.setRentensteigerung(0.02m);

            // Two years after a 2047 start: 12,000 x 1.02^2 / 12.
            Assert.Equal(1040.40m, Math.Round(vertrag.getRenteProMonat(2047, 2049), 2));
        }

        [Fact]
        public void EditingTheItemsOfACopiedCostBlockLeavesTheOriginal()
        {
            KostenblockWohnen original = new KostenblockWohnen();
            // The clone has to copy the detail items as well, or the setter below would also raise
            // the original's sum.
            Kostenblock kopie = original.clone();
            kopie.getDetailkosten().getAusgaben().get(Ausgabenart.Strom).setBetrag(80m);

            // A new housing block starts with every item at 0, so the original stays at 0 while
            // the copy shows the 80 for electricity.
            Assert.Equal(0m, original.getDetailkosten().getSummeAusgabenProMonat());
            Assert.Equal(80m, kopie.getDetailkosten().getSummeAusgabenProMonat());
        }

        [Fact]
        public void BiometrieserviceMeasuresTheDisabilityGapOnTheNetWage()
        {
            Kunde kunde = fixture.NeuerKunde();
            kunde.getInteressent().getBiometriedaten().setBUVorgabeAbsicherungsbedarf(VorgabeAbsicherungsbedarf.Prozent);
            // The need is set as 80 % of income; with 6,000 of existing cover, the gap is the need
            // minus 6,000.
            kunde.getInteressent().getBiometriedaten().setBuBedarfProzent(0.8m);
            kunde.getInteressent().getBiometriedaten().setBestehendeAbsicherungBU(6000m);
            InputBiometrie input = new InputBiometrie(kunde, VIPA.VI);
            IOutputBiometrie bio = new Biometrieservice(input).getOutputBiometrie();

            // The net wage of a year lies well below the gross of 48,000.
            Assert.InRange(input.getNettoArbeitseinkommen(), 24000m, 40000m);
            // The need is 80 % of the yearly net wage that the input object computes.
            Assert.Equal(input.getNettoArbeitseinkommen() * 0.8m, bio.getBuBedarf());
            Assert.Equal(bio.getBuBedarf() - 6000m, bio.getLueckeBU());
        }

        [Fact]
        public void ZeitdatenServiceCountsTheSavingYearsAndPayments()
        {
            // Default setting: whole saving years, each starting in the month of the first payment.
            IOutputZeitdaten zeit = new ZeitdatenService(new InputZeitdaten(new DateTimeJN(2020, 3, 1), new DateTimeJN(2047, 6, 1),
                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH)).getOutputZeitdaten();

            // From 1 Mar 2020 to 1 Jun 2047 there are 27 whole years from March to March, plus a
            // partial 28th year.
            Assert.Equal(28, zeit.getAnzahlJahreAnsparphase());
            Assert.Equal(27, zeit.getAnzahlGanzeJahreAnsparphase());
            // The last saving year starts on 1 Mar 2047 and holds three monthly payments, for
            // March, April and May, before the 1 June end.
            Assert.Equal(0, new DateTimeJN(2047, 3, 1).compareDate(zeit.getStartdatumAnsparphaseEndjahr()));
            Assert.Equal(3, zeit.getAnzahlZahlungenEndjahr());
        }

        [Fact]
        public void VersorgungslueckeServiceGivesTheGapFromPensionStartToDeath()
        {
            Kunde kunde = fixture.NeuerKunde();
            IOutputVersorgungsluecke luecke = new VersorgungslueckeService(
                new InputVersorgungsluecke(kunde, Rententyp.PRIVATRENTE, 0m, ProduktVariante.BASIS)).getOutputVersorgungsluecke();

            // Without any pension the whole need is open, every year from 2047 to the year before 2066.
            Assert.Equal(19, luecke.getAltersversorgungsLuecke().size());
            // 19 yearly entries cover 2047 to 2065, and the first one has a positive gap.
            Assert.Equal(2047, luecke.getAltersversorgungsLuecke().get(0).getJahr());
            Assert.True(luecke.getAltersversorgungsLuecke().get(0).getBetragswert() > 0m);
            // The needed saving rate has to be positive and no larger than the capital need spread
            // over 27 saving years.
            Assert.InRange(luecke.getNoetigeSparrateAltersversorgungsLuecke(), 1m, luecke.getNoetigerKapitalbedarfAltersversorgungsLuecke() / 27m);
        }

        [Fact]
        public void SteuerersparnisServiceGivesASavingForEachContributionYear()
        {
            Kunde kunde = fixture.NeuerKunde();
            IOutputSteuerersparnis ersparnis = new SteuerersparnisService(new InputSteuerersparnis(kunde)).getOutputSteuerersparnis();

            // 27 yearly entries starting in 2020, the same count as the whole saving years up to
            // 2047 in the time-data test.
            Assert.Equal(27, ersparnis.getGesamtersparnis().size());
            Assert.Equal(2020, ersparnis.getGesamtersparnis().get(0).getJahr());
            Assert.True(ersparnis.getGesamtersparnis().get(0).getBetragswert() > 0m);
        }

        [Fact]
        public void VorsorgeaufwendungenServiceDeductsPensionAndBasicHealthAndCare()
        {
            Kunde kunde = fixture.NeuerKunde();
            OutputVorsorgeaufwendungen aufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(kunde, 2020);

            // Pension: 90 % of both shares (8,928) rounded up, less the employer's 4,464. Health
            // less 4 % for sick pay and care exceed the 1,900 cap on other contributions and count
            // in full; under the 2009 rules other contributions stop at 1,500.
            decimal rente = Math.Ceiling(0.9m * 8928m) - 4464m;
            // Pension: 48,000 · 18.6 % = 8,928; 90 % of that rounded up is 8,036, less 4,464 gives
            // 3,572. Health and care: 3,768 · 0.96 = 3,617.28 plus 852 for care, rounded up to
            // 4,470. Total: 8,042.
            Assert.Equal(rente + Math.Ceiling(3768m * 0.96m + 852m), aufwendungen.getVorsorgeaufwendungen());
            // The 2009 comparison uses the same 3,572 plus the capped 1,500, giving 5,072.
            Assert.Equal(rente + 1500m, aufwendungen.getIngesamtAbzugsfaehig2009());
        }

        [Fact]
        public void TariffinderServiceRanksTheTariffsByWeightedGrade()
        {
            Kunde kunde = fixture.NeuerKunde();
            // The tariff finder reads its ratings from Tariffinder.xml in the application config
            // path, so the test writes the data set there together with its schema.
            string datei = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + "Tariffinder.xml";
            Tarife().WriteXml(datei, XmlWriteMode.WriteSchema);
            try
            {
                // init reloads the user configuration so the file just written is read.
                UserConfigManager.init();
                IOutputTarifFinder output = new TariffinderService(
                    new InputTarifFinder(kunde.getSzenario().getTariffinderTarife(), Rententyp.PRIVATRENTE, false)).getOutputTarifFinder();

                // Weights for private pensions: safety 0.35, return 0.3, flexibility 0.25, transparency 0.1.
                Assert.Equal(2, output.getTarifListe().size());
                Tarif erster = output.getTarifListe().get(0);
                Assert.Equal("Rente Solide", erster.getTarifBezeichnung());
                Assert.Equal("Beispiel AG", erster.getUnternehmen());
                // Rente Solide: 0.35 · 1.5 + 0.3 · 1.5 + 0.25 · 1 + 0.1 · 2 = 1.425. Rente Plus:
                // 0.35 · 3 + 0.3 · 2 + 0.25 · 2 + 0.1 · 2 = 2.35. The lower grade ranks first, and
                // the stored totals of 1.5 and 2.4 are not used.
                Assert.Equal(1.425m, erster.getNoteGesamt());
                Assert.Equal(1m, erster.getRang());
                Assert.Equal(2m, output.getTarifListe().get(1).getRang());

                // The company selection saves the Firma table; the next start reads it back.
                DataTable firma = UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"];
                // Rows.Find relies on the primary key set in Tarife; this deselects company 2,
                // Muster Leben.
                firma.Rows.Find(2)["PrivateRenteInAuswahl"] = "false";
                // The Firma table is saved to Firmenschluessel.xml in the common config path, and
                // the second init reads it back.
                firma.WriteXml(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "Firmenschluessel.xml");
                UserConfigManager.init();
                output = new TariffinderService(
                    new InputTarifFinder(kunde.getSzenario().getTariffinderTarife(), Rententyp.PRIVATRENTE, false)).getOutputTarifFinder();
                // Only Beispiel AG's classic tariff, Rente Solide, remains.
                Assert.Equal(1, output.getTarifListe().size());
            }
            finally
            {
                // Removes the tariff file whether or not the assertions pass.
                System.IO.File.Delete(datei);
            }
        }

        /// <summary>
        /// Rating data as the tariff finder reads it: companies and their private-pension tariffs.
        /// The fund tariff is of another kind and is left out.
        /// </summary>
        private static DataSet Tarife()
        {
            // The data set name becomes the root element of the written XML.
            DataSet ds = new DataSet("Tariffinder");
            DataTable firma = ds.Tables.Add("Firma");
            firma.Columns.Add("Firmenschluessel", typeof(int));
            firma.Columns.Add("Unternehmen", typeof(string));
            firma.Columns.Add("Homepagelink", typeof(string));
            firma.Columns.Add("PrivateRenteInAuswahl", typeof(string));
            // The key is what lets the test look up a company with Rows.Find.
            firma.PrimaryKey = new[] { firma.Columns["Firmenschluessel"] };
            firma.Rows.Add(1, "Beispiel AG", "", "true");
            firma.Rows.Add(2, "Muster Leben", "", "true");

            DataTable tarif = ds.Tables.Add("PrivatRenteTarif");
            tarif.Columns.Add("Firmenschluessel", typeof(int));
            // Decimal columns for Tarif, the four partial grades and the stored total, in the
            // order the rows below fill them.
            foreach (string spalte in new[] { "Tarif", "NoteFlexibilitaet", "NoteSicherheit", "NoteTransparenz", "NoteRendite", "NoteGesamt" })
            {
                tarif.Columns.Add(spalte, typeof(decimal));
            }
            foreach (string spalte in new[] { "TarifBezeichnung", "Gattung", "Versicherungsweg", "Siegeldateibezeichnung", "LinkBezeichnung", "Link" })
            {
                tarif.Columns.Add(spalte, typeof(string));
            }
            // Each row holds the company key, Tarif, flexibility, safety, transparency, return and
            // total, then name, kind, channel and three empty text fields.
            tarif.Rows.Add(2, 1m, 2m, 3m, 2m, 2m, 2.4m, "Rente Plus", "KLASSISCH", "POOL", "", "", "");
            tarif.Rows.Add(1, 2m, 1m, 1.5m, 2m, 1.5m, 1.5m, "Rente Solide", "KLASSISCH", "POOL", "", "", "");
            // The FMB kind, instead of KLASSISCH, marks the fund tariff that the private pension
            // ranking leaves out.
            tarif.Rows.Add(1, 3m, 1m, 1m, 1m, 1m, 1m, "Fonds Rente", "FMB", "POOL", "", "", "");
            // Links each tariff to its company. false creates no constraints, so the rows are not
            // checked against the Firma table.
            ds.Relations.Add("FirmenschluesselPrivatRenteRel", firma.Columns["Firmenschluessel"], tarif.Columns["Firmenschluessel"], false);
            return ds;
        }
    }
}
