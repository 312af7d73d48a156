/*
 * Unit tests for the base calculation helpers. They cover year lookups over lists, conversion of
 * yearly values to monthly ones, a life table, growing contribution amounts, sums over wage items,
 * enum names in XML, a state check and insurance start dates. Each test builds its inputs inline
 * and compares exact decimals, so every expected value can be rebuilt by hand from the arguments.
 * Tests share no state, because xUnit creates a new class instance, and with it a new life table,
 * for each test.
 */
using System.IO;
using System.Xml.Serialization;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Xunit;

namespace Common_Base_Calc.Tests
{
    public class ListHelperTests
    {
        /// <summary>
        /// The 2021 entry carries a mid-year date, so a lookup by year has to find it regardless of
        /// month and day.
        /// </summary>
        private static IListJN<BetragDatum> Reihe()
        {
            IListJN<BetragDatum> liste = new ListJN<BetragDatum>();
            liste.add(new BetragDatum(100m, 2020));
            liste.add(new BetragDatum(250m, 2021, 7, 1));
            return liste;
        }

        [Fact]
        public void JahresWertFindsTheYearAndGivesZeroForAMissingYear()
        {
            IListJN<BetragDatum> liste = Reihe();
            // The plain year 2021 finds 250 even though that entry is dated 1 July.
            Assert.Equal(250m, ListHelper.getJahresWertBetragDatum(liste, 2021));
            // The extension form takes a date and matches on its year only, so 31 Dec 2020 hits
            // the 2020 entry.
            Assert.Equal(100m, liste.getJahresWertBetragDatum(new DateTimeJN(2020, 12, 31)));
            // A year without an entry gives 0 instead of failing.
            Assert.Equal(0m, ListHelper.getJahresWertBetragDatum(liste, 2022));
        }

        [Fact]
        public void JahresItemOfAMissingYearIsAnEmptyItemOfThatYear()
        {
            IListJN<Leistungsphase> liste = new ListJN<Leistungsphase>();
            liste.add(new Leistungsphase(2040, 1200m, 100m, 80m, 0.15m, 1020m, 0m, 900m, 0m, 0m, 0m, 0m));
            Assert.Equal(1020m, ListHelper.getJahresItemLeistungsphase(liste, 2040).getNettorente());
            // For 2041, which is absent, the helper returns an empty item stamped with that year,
            // not null.
            Leistungsphase leer = ListHelper.getJahresItemLeistungsphase(liste, 2041);
            Assert.Equal(2041, leer.getAuszahlungsjahr());
            Assert.Equal(0m, leer.getNettorente());
            // The index is the distance between the two years: 2023 − 2020 = 3.
            Assert.Equal(3, ListHelper.getAktJahrAsIndex(2020, 2023));
        }

        [Fact]
        public void LeistungsphaseMonatsWerteDivideAmountsButNotTheBurdenRatio()
        {
            Leistungsphase jahr = new Leistungsphase(2040, 1200m, 120m, 60m, 0.15m, 1020m, 0m, 900m, 0m, 0m, 0m, 5000m);
            // Yearly amounts are divided by 12: 1200 / 12 = 100 gross and 1020 / 12 = 85 net.
            Leistungsphase monat = jahr.getLeistungsphaseMonatsWerte();
            Assert.Equal(100m, monat.getBruttorente());
            Assert.Equal(85m, monat.getNettorente());
            // The 0.15 burden ratio and the 5000 capital pass through undivided.
            Assert.Equal(0.15m, monat.getSteuerSozialabgabenlast());
            Assert.Equal(5000m, monat.getKapital());
            // The yearly object still holds 1200, so the conversion returns a new object and
            // leaves the receiver unchanged.
            Assert.Equal(1200m, jahr.getBruttorente());
        }
    }

    public class SterbetafelTests
    {
        private readonly ISterbetafel tafel = new Sterbetafel();

        [Fact]
        public void LifeExpectancyAtSixtyFiveFollowsThePublishedTable()
        {
            DateTimeJN geburt = new DateTimeJN(1959, 5, 1);
            Assert.Equal(83, tafel.getLebenserwartung(Geschlecht.MAENNLICH, 65, 65, geburt));
            Assert.Equal(86, tafel.getLebenserwartung(Geschlecht.WEIBLICH, 65, 65, geburt));
            // MANN gives the same result as MAENNLICH.
            Assert.Equal(tafel.getLebenserwartung(Geschlecht.MAENNLICH, 65, 65, geburt), tafel.getLebenserwartung(Geschlecht.MANN, 65, 65, geburt));
        }

        [Fact]
        public void CountsFromThePensionStartOrFromTheCurrentAgeWhenOlder()
        {
            // Here the results are the start age plus a further expectancy, cut to whole years:
            // 83.44 becomes 83 and 84.08 becomes 84.
            DateTimeJN geburt = new DateTimeJN(1984, 1, 1);
            // 67 + 16.44 (between the ages 65 and 70 of the table)
            Assert.Equal(83, tafel.getLebenserwartung(Geschlecht.MAENNLICH, 40, 67, geburt));
            // no start age set: counted from the current age, 40 + 44.08
            Assert.Equal(84, tafel.getLebenserwartung(Geschlecht.WEIBLICH, 40, -1, geburt));
            // above the last age of the table the last further expectancy is kept
            Assert.Equal(107, tafel.getLebenserwartung(Geschlecht.MAENNLICH, 105, 67, geburt));
        }
    }

    public class BetragAnsparphaseTests
    {
        [Fact]
        public void BetragGrowsYearlyStaysConstantAtTheEndAndScalesTheLastYear()
        {
            Betrag betrag = new Betrag(1000m, 0.1m, 2020, 2025, 2, -1, 6);
            Assert.Equal(1000m, decimal.Round(betrag.getBetragJahrI(2020), 2));
            // From 1000 in 2020 with 10 % growth, 2022 gives 1000 · 1.1² = 1210.
            Assert.Equal(1210m, decimal.Round(betrag.getBetragJahrI(2022), 2));
            // 2024 gives 1000 · 1.1³ = 1331, one growth step fewer than the four years since 2020,
            // so growth has stopped before the end year.
            Assert.Equal(1331m, decimal.Round(betrag.getBetragJahrI(2024), 2));
            // The end year 2025 pays half of 1331, which is 665.5, and any year after 2025 pays 0.
            Assert.Equal(665.5m, decimal.Round(betrag.getBetragJahrI(2025), 2));
            Assert.Equal(0m, betrag.getBetragJahrI(2026));
        }

        [Fact]
        public void BetragAddsTheSinglePaymentInTheStartYearOnly()
        {
            Betrag betrag = new Betrag(100m, 0m, 2020, 2022, 500m);
            // The single payment of 500 is added only in 2020, on top of the regular 100.
            Assert.Equal(600m, betrag.getBetragJahrI(2020));
            Assert.Equal(100m, betrag.getBetragJahrI(2021));
        }

        /// <summary>
        /// One contribution year whose only varying input is the pension type, so both checks below
        /// start from the same figures.
        /// </summary>
        private static Ansparphase Jahr(Rententyp typ)
        {
            return new Ansparphase(2021, 1200m, 2100m, 240m, 0m, 120m, 960m, 1080m, 0m, 300m, 0m, 0m, 0m, 0m, 0m, 480m,
                0m, 0m, 0m, 0m, 0m, 0m, 0m, 1200m, 1200m, 10m, typ, 0m, 0m, 0m, 0m, 0m, 0m, 0m);
        }

        [Fact]
        public void MonatsWerteUseTheMonthsWithContributionsOnlyWhereTheTypeSaysSo()
        {
            Ansparphase bav = Jahr(Rententyp.BAVDirektversicherung).getAnsparphaseMonatsWerte();
            // Under direct insurance the 1200 saving and the 300 social insurance saving are
            // divided by ten (120 and 30), but the 2100 maximum is divided by twelve (175).
            Assert.Equal(120m, bav.getSparleistung());
            Assert.Equal(30m, bav.getSozialversicherungsersparnis());
            Assert.Equal(175m, bav.getSparleistungMaximalFoerderbar());

            Ansparphase privat = Jahr(Rententyp.PRIVAT).getAnsparphaseMonatsWerte();
            Assert.Equal(120m, privat.getSparleistung());
            // Under PRIVAT the saving is still divided by ten, but the 120 subsidy and the 300
            // social insurance saving are divided by twelve, giving 10 and 25.
            Assert.Equal(10m, privat.getSonstigeFoerderung());
            Assert.Equal(25m, privat.getSozialversicherungsersparnis());

            // With false the yearly 1200 stays unconverted.
            Assert.Equal(1200m, Jahr(Rententyp.BAVDirektversicherung).getAnsparphaseWerte(false).getSparleistung());
        }
    }

    public class EnumAndLohndatenTests
    {
        [Fact]
        public void LohndatenCountsItemsMarkedTaxableUnderEitherName()
        {
            Lohndaten lohn = new Lohndaten();
            // Taxable, but with SV mark F, so it counts only toward the tax sum.
            lohn.getBruttoBezuege().add(new BruttoBezug { Betrag = 100m, SteuerMerkmal = SteuerMerkmal.Steuerpflichtig, SVMerkmal = SVMerkmal.F });
            // Liable for contributions, but with tax mark F, so it counts only toward the SV sum.
            lohn.getBruttoBezuege().add(new BruttoBezug { Betrag = 50m, SteuerMerkmal = SteuerMerkmal.F, SVMerkmal = SVMerkmal.Beitragspflichtig });
            lohn.getNettoAbBezuege().add(new NettoAbBezug { Betrag = 30m, NettoBeAbzugMerkmal = NettoBeAbzugMerkmal.Abzug });
            lohn.getNettoAbBezuege().add(new NettoAbBezug { Betrag = 20m, NettoBeAbzugMerkmal = NettoBeAbzugMerkmal.BEZUG });
            Assert.Equal(100m, lohn.getSonstigeBruttoBezuegeSteuer());
            Assert.Equal(50m, lohn.getSonstigeBruttoBezuegeSV());
            // The overall gross sum adds each item once: 100 + 50.
            Assert.Equal(150m, lohn.getSonstigeBruttoBezuege());
            // Net items are split by their mark: Abzug counts as a deduction (30) and BEZUG as a
            // payment (20).
            Assert.Equal(30m, lohn.getSonstigeNettoAbzuege());
            Assert.Equal(20m, lohn.getSonstigeNettoBezuege());
        }

        [Fact]
        public void SavedEnumNamesReadBackAndAreWrittenUnderTheFirstName()
        {
            XmlSerializer xs = new XmlSerializer(typeof(VIPA));
            // Assert.Equal compares underlying values, so VI and INTERESSENT hold the same value.
            Assert.Equal(VIPA.INTERESSENT, (VIPA)xs.Deserialize(new StringReader("<VIPA>VI</VIPA>")));
            Assert.Equal(VIPA.PARTNER, (VIPA)xs.Deserialize(new StringReader("<VIPA>PARTNER</VIPA>")));
            StringWriter sw = new StringWriter();
            // PA shares its value with PARTNER, and the serializer writes that value under the
            // name PARTNER.
            xs.Serialize(sw, VIPA.PA);
            Assert.Contains(">PARTNER<", sw.ToString());
            Assert.Equal(4, EnumUtilsJN.getEnumValues(typeof(VIPA)).size());
        }

        [Fact]
        public void EasternStatesIncludeBerlinOstOnly()
        {
            Assert.True(CommonUtils.isNeuesBundesland(Bundesland.Sachsen));
            Assert.True(CommonUtils.isNeuesBundesland(Bundesland.BerlinOst));
            Assert.False(CommonUtils.isNeuesBundesland(Bundesland.BerlinWest));
            // null is accepted and counts as not eastern.
            Assert.False(CommonUtils.isNeuesBundesland(null));
        }

        [Fact]
        public void VersicherungsbeginnIsTheNextFirstOfMonthUnlessTooClose()
        {
            // With true the start is the next first of a month: 15 Jan is 17 days before 1 Feb and
            // gets that date, while 30 Jan, only two days before it, moves to 1 Mar given the 3.
            Assert.Equal(new DateTimeJN(2021, 2, 1).getDateTime(), DateUtil.getVersicherungsbeginn(new DateTimeJN(2021, 1, 15), true, 3).getDateTime());
            Assert.Equal(new DateTimeJN(2021, 3, 1).getDateTime(), DateUtil.getVersicherungsbeginn(new DateTimeJN(2021, 1, 30), true, 3).getDateTime());
            // With false the test expects the first of the current month.
            Assert.Equal(new DateTimeJN(2021, 1, 1).getDateTime(), DateUtil.getVersicherungsbeginn(new DateTimeJN(2021, 1, 30), false, 3).getDateTime());
            // Only completed years count: on 1 Mar 2020 someone born 15 Dec 1980 is 39, and they
            // turn 40 on the birthday itself.
            Assert.Equal(39, DateUtil.determineAlterExakt(new DateTimeJN(2020, 3, 1), new DateTimeJN(1980, 12, 15)));
            Assert.Equal(40, DateUtil.determineAlterExakt(new DateTimeJN(2020, 12, 15), new DateTimeJN(1980, 12, 15)));
        }
    }
}
