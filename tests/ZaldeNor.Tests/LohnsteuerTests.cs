/*
 * Checks each year's wage tax calculator against fixed expected figures. A case picks a calculator
 * factory from Rechner by its table key and builds that calculator over a new LohnsteuerEingabe
 * and LohnsteuerAusgabe. It then runs calculate: the calculator reads the person's data through
 * the ILohnsteuerInput getters and writes its results through the ILohnsteuerOutput setters. The
 * output keeps only the wage tax, the surcharge and the church-tax base. Every input except gross,
 * class, payment way, children and church membership is a constant, so the cases differ only in
 * those.
 */
using System;
using System.Collections.Generic;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Xunit;
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using ZaldeNor.Lohnsteuer.Rechner;

namespace ZaldeNor.Tests
{
    public class LohnsteuerTests
    {
        /// <summary>
        /// Maps each table key used by the cases to a factory that builds that year's calculator
        /// over the given input and output. A key missing here makes the dictionary indexer in
        /// Berechne throw KeyNotFoundException, so a new year's cases need their entry added here
        /// first.
        /// </summary>
        private static readonly IDictionary<string, Func<ILohnsteuerInput, ILohnsteuerOutput, BaseCalculator>> Rechner =
            new Dictionary<string, Func<ILohnsteuerInput, ILohnsteuerOutput, BaseCalculator>>
            {
                { "2010Big", (i, o) => new Lohnsteuer2010Big(i, o) },
                { "2011BisNovember", (i, o) => new Lohnsteuer2011BisNovember(i, o) },
                { "2011Dezember", (i, o) => new Lohnsteuer2011Dezember(i, o) },
                { "2012", (i, o) => new Lohnsteuer2012(i, o) },
                { "2013_2", (i, o) => new Lohnsteuer2013_2(i, o) },
                { "2014", (i, o) => new Lohnsteuer2014(i, o) },
                { "2015BisNovember", (i, o) => new Lohnsteuer2015BisNovember(i, o) },
                { "2015Dezember", (i, o) => new Lohnsteuer2015Dezember(i, o) },
                { "2016", (i, o) => new Lohnsteuer2016(i, o) },
                { "2017", (i, o) => new Lohnsteuer2017(i, o) },
                { "2018", (i, o) => new Lohnsteuer2018(i, o) },
                { "2019", (i, o) => new Lohnsteuer2019(i, o) },
                { "2020", (i, o) => new Lohnsteuer2020(i, o) },
            };

        /// <summary>
        /// Yearly wage tax and solidarity surcharge in cents for classes I, III and VI. The expected
        /// values were worked out apart from this code, by a small Python program from each year's
        /// published figures: the income tax tariff of section 32a EStG, the Vorsorgepauschale
        /// (pension share and rate, contribution ceilings, health and care rates, 12 percent
        /// minimum), the class V/VI limits of section 39b EStG and the surcharge's 972-euro limit
        /// with its 20 percent zone.
        /// </summary>
        [Theory]
        [InlineData("2010Big", 20000, 1, 174700, 9608)]
        [InlineData("2010Big", 75000, 1, 2020200, 111111)]
        [InlineData("2010Big", 100000, 3, 2272800, 125004)]
        [InlineData("2010Big", 25000, 6, 607800, 33429)]
        [InlineData("2010Big", 45000, 6, 1332900, 73309)]
        [InlineData("2011BisNovember", 20000, 1, 172600, 9493)]
        [InlineData("2011BisNovember", 75000, 1, 2005200, 110286)]
        [InlineData("2011BisNovember", 100000, 3, 2259000, 124245)]
        [InlineData("2011BisNovember", 25000, 6, 601400, 33077)]
        [InlineData("2011BisNovember", 45000, 6, 1321400, 72677)]
        [InlineData("2011Dezember", 20000, 1, 170600, 9383)]
        [InlineData("2011Dezember", 75000, 1, 2001800, 110099)]
        [InlineData("2011Dezember", 100000, 3, 2255800, 124069)]
        [InlineData("2011Dezember", 25000, 6, 601400, 33077)]
        [InlineData("2011Dezember", 45000, 6, 1321400, 72677)]
        [InlineData("2012", 20000, 1, 169000, 9295)]
        [InlineData("2012", 75000, 1, 1985400, 109197)]
        [InlineData("2012", 100000, 3, 2240600, 123233)]
        [InlineData("2012", 25000, 6, 598400, 32912)]
        [InlineData("2012", 45000, 6, 1313600, 72248)]
        [InlineData("2013_2", 20000, 1, 165500, 9102)]
        [InlineData("2013_2", 75000, 1, 1966000, 108130)]
        [InlineData("2013_2", 100000, 3, 2220200, 122111)]
        [InlineData("2013_2", 25000, 6, 595800, 32769)]
        [InlineData("2013_2", 45000, 6, 1308700, 71978)]
        [InlineData("2014", 20000, 1, 159300, 8761)]
        [InlineData("2014", 75000, 1, 1941600, 106788)]
        [InlineData("2014", 100000, 3, 2193000, 120615)]
        [InlineData("2014", 25000, 6, 592200, 32571)]
        [InlineData("2014", 45000, 6, 1301500, 71582)]
        [InlineData("2015BisNovember", 20000, 1, 157700, 8673)]
        [InlineData("2015BisNovember", 75000, 1, 1918700, 105528)]
        [InlineData("2015BisNovember", 100000, 3, 2172000, 119460)]
        [InlineData("2015BisNovember", 25000, 6, 586200, 32241)]
        [InlineData("2015BisNovember", 45000, 6, 1288900, 70889)]
        [InlineData("2015Dezember", 20000, 1, 155500, 8552)]
        [InlineData("2015Dezember", 75000, 1, 1916400, 105402)]
        [InlineData("2015Dezember", 100000, 3, 2167600, 119218)]
        [InlineData("2015Dezember", 25000, 6, 586000, 32230)]
        [InlineData("2015Dezember", 45000, 6, 1288700, 70878)]
        [InlineData("2016", 20000, 1, 149000, 8195)]
        [InlineData("2016", 75000, 1, 1881900, 103504)]
        [InlineData("2016", 100000, 3, 2127000, 116985)]
        [InlineData("2016", 25000, 6, 579600, 31878)]
        [InlineData("2016", 45000, 6, 1277000, 70235)]
        [InlineData("2017", 20000, 1, 143300, 7881)]
        [InlineData("2017", 75000, 1, 1853000, 101915)]
        [InlineData("2017", 100000, 3, 2092200, 115071)]
        [InlineData("2017", 25000, 6, 573800, 31559)]
        [InlineData("2017", 45000, 6, 1265800, 69619)]
        [InlineData("2018", 20000, 1, 136900, 7529)]
        [InlineData("2018", 75000, 1, 1824200, 100331)]
        [InlineData("2018", 100000, 3, 2052800, 112904)]
        [InlineData("2018", 25000, 6, 567400, 31207)]
        [InlineData("2018", 45000, 6, 1253900, 68964)]
        [InlineData("2019", 20000, 1, 130400, 6640)]
        [InlineData("2019", 75000, 1, 1798100, 98895)]
        [InlineData("2019", 100000, 3, 2014200, 110781)]
        [InlineData("2019", 25000, 6, 563200, 30976)]
        [InlineData("2019", 45000, 6, 1246500, 68557)]
        [InlineData("2020", 20000, 1, 122500, 5060)]
        [InlineData("2020", 75000, 1, 1761300, 96871)]
        [InlineData("2020", 100000, 3, 1964400, 108042)]
        [InlineData("2020", 25000, 6, 556400, 30602)]
        [InlineData("2020", 45000, 6, 1232700, 67798)]
        public void JahresLohnsteuerFolgtDemTarifDesJahres(string rechner, int brutto, int klasse, int lohnsteuer, int soli)
        {
            // The input passes JAEHRLICH on as the flow chart's yearly pay period (LZZ 1).
            var ausgabe = Berechne(rechner, new LohnsteuerEingabe(brutto, Klasse(klasse), Zahlungsweise.JAEHRLICH));

            Assert.Equal(lohnsteuer, ausgabe.LSTLZZ);
            Assert.Equal(soli, ausgabe.SOLZLZZ);
        }

        [Fact]
        public void MonatlicherZeitraumErhaeltEinZwoelftelDerJahressteuer()
        {
            // 3000 a month in 2020: the yearly tax on 36000 is 4889 euros, surcharge 268.89.
            var ausgabe = Berechne("2020", new LohnsteuerEingabe(3000, Lohnsteuerklasse.I, Zahlungsweise.MONATLICH));

            // Traced: 4889 euros a year is 488900 cents, and 488900 / 12 = 40741.67; likewise
            // 26889 / 12 = 2240.75. The expected 40741 and 2240 both drop the fraction of a cent.
            Assert.Equal(40741m, ausgabe.LSTLZZ);
            Assert.Equal(2240m, ausgabe.SOLZLZZ);
        }

        [Fact]
        public void KinderfreibetragMindertNurDieBemessungsgrundlageDerZuschlaege()
        {
            // One child in 2020, 75000 in class I: the wage tax stays that of the case without
            // child; the church-tax base is the tax on the income less 7812 euros, 14337 euros.
            var eingabe = new LohnsteuerEingabe(75000, Lohnsteuerklasse.I, Zahlungsweise.JAEHRLICH) { Kinder = 1, Kirche = true };
            // Kinder and Kirche are set after construction through the object initializer; the
            // calculator reaches them through getZahlKinderfreibetraege and
            // isKirchensteuerpflichtig.
            var ausgabe = Berechne("2020", eingabe);

            Assert.Equal(1761300m, ausgabe.LSTLZZ);
            // BK is in cents like the other outputs: 1433700 cents are the 14337 euros of the
            // comment above.
            Assert.Equal(1433700m, ausgabe.BK);
        }

        /// <summary>
        /// Each call makes a new output, so no result carries over between cases. calculate fills
        /// the output only through its setters, and a field it never sets stays 0.
        /// </summary>
        private static LohnsteuerAusgabe Berechne(string rechner, ILohnsteuerInput eingabe)
        {
            var ausgabe = new LohnsteuerAusgabe();
            Rechner[rechner](eingabe, ausgabe).calculate();
            return ausgabe;
        }

        private static Lohnsteuerklasse Klasse(int klasse)
        {
            // Only 1 and 3 are mapped by value. Every other number, including 2 or 5, gives class
            // VI, which is the only other class the theory uses.
            return klasse == 1 ? Lohnsteuerklasse.I : klasse == 3 ? Lohnsteuerklasse.III : Lohnsteuerklasse.VI;
        }

        /// <summary>
        /// Fixed ILohnsteuerInput. Gross, class and payment way come from the constructor, children
        /// and church from the settable properties. All the rest is a constant, the same for every
        /// year's calculator.
        /// </summary>
        private sealed class LohnsteuerEingabe : ILohnsteuerInput
        {
            private readonly Lohnsteuerklasse klasse;
            private readonly Zahlungsweise zahlungsweise;
            /// <summary>
            /// Not readonly, because setBruttoeinkommen may replace it during calculate;
            /// getBruttoeinkommen then returns the replaced value.
            /// </summary>
            private decimal brutto;

            public LohnsteuerEingabe(decimal brutto, Lohnsteuerklasse klasse, Zahlungsweise zahlungsweise)
            {
                this.brutto = brutto;
                this.klasse = klasse;
                this.zahlungsweise = zahlungsweise;
            }

            public decimal Kinder { get; set; }

            public bool Kirche { get; set; }

            /// <summary>
            /// With birth on 1 January 1980 and a calculation date of 1 December 2020, the person
            /// is 40 on that date, whichever year's calculator runs.
            /// </summary>
            public DateTimeJN getGeburtsdatum() => new DateTimeJN(1980, 1, 1);

            public DateTimeJN getBerechnungsDatum() => new DateTimeJN(2020, 12, 1);

            public decimal getFaktorF() => 1m;

            public Lohnsteuerklasse getLohnsteuerklasse() => klasse;

            public decimal getLohnsteuerfreibetrag() => 0m;

            public Zahlungsweise getZahlungsweise() => zahlungsweise;

            public decimal getLohnsteuerhinzurechnungsbetrag() => 0m;

            public int getKRV() => 0;

            public decimal getPKPV() => 0m;

            public int getPKV() => 0;

            /// <summary>
            /// Bayern is fixed for every case, so any state-dependent value a calculator reads is
            /// the same in all rows.
            /// </summary>
            public Bundesland? getBundesland() => Bundesland.BAYERN;

            public bool isKirchensteuerpflichtig() => Kirche;

            public decimal getBruttoeinkommen() => brutto;

            public decimal getZahlKinderfreibetraege() => Kinder;

            public int getPVZ() => 0;

            /// <summary>
            /// Drops the value passed in; getPKPV keeps returning 0.
            /// </summary>
            public void setPKPV(decimal getBasistarif)
            {
            }

            /// <summary>
            /// The same 0.011 for every year's calculator.
            /// </summary>
            public decimal getZusatzbeitragssatzGKV() => 0.011m;

            /// <summary>
            /// Stores the gross the calculator passes, so later calls to getBruttoeinkommen return
            /// it.
            /// </summary>
            public void setBruttoeinkommen(decimal steuerbrutto) => brutto = steuerbrutto;
        }

        /// <summary>
        /// Keeps only LSTLZZ, SOLZLZZ and BK, in public fields for the assertions; the remaining
        /// setters accept their values and drop them.
        /// </summary>
        private sealed class LohnsteuerAusgabe : ILohnsteuerOutput
        {
            /// <summary>
            /// All three start at 0, so a setter that calculate never calls leaves its field at 0.
            /// </summary>
            public decimal LSTLZZ, SOLZLZZ, BK;

            public void setLSTLZZ(decimal lstlzz) => LSTLZZ = lstlzz;

            public void setSOLZLZZ(decimal solzlzz) => SOLZLZZ = solzlzz;

            public void setBK(decimal bk) => BK = bk;

            public void setSTS(decimal sts)
            {
            }

            public void setSOLZS(decimal solzs)
            {
            }

            public void setBKS(decimal bks)
            {
            }

            public void setSTV(decimal stv)
            {
            }

            public void setSOLZV(decimal solzv)
            {
            }

            public void setBKV(decimal bkv)
            {
            }

            public void setVKVLZZ(decimal vkvlzz)
            {
            }

            public void setVKVSONST(decimal vkvsonst)
            {
            }
        }
    }
}
