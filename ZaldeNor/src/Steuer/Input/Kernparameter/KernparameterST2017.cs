/*
 * Supplies one fixed set of calculation parameters through IKernparameterST. Most getters return a
 * constant, two pick a rate by Bundesland, and the year-based getters follow piecewise linear
 * schedules. A static age table, built once in the static constructor, backs the age lookup. The
 * class holds no instance state, so every instance answers identically and the getters can be
 * called in any order.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterST2017 : IKernparameterST
    {
        /// <summary>
        /// Maps ages 0 through 97 to a rate. The field is static and its reference read-only, so
        /// all instances share the single table built by the static constructor and read by
        /// getErtragsanteilSatz.
        /// </summary>
        private static readonly IMapJN<Int32, decimal> ERTRAGSANTEIL;

        /// <summary>
        /// The runtime runs this once, before the class is first used, so the table is complete
        /// before any lookup. The rates never rise with age: they go from 0.59 at ages 0 and 1 down
        /// to 0.01 at 97.
        /// </summary>
        static KernparameterST2017()
        {
            ERTRAGSANTEIL = new MapJN<Int32, decimal>();

            ERTRAGSANTEIL.put(0, 0.59m);
            ERTRAGSANTEIL.put(1, 0.59m);
            ERTRAGSANTEIL.put(2, 0.58m);
            ERTRAGSANTEIL.put(3, 0.58m);
            ERTRAGSANTEIL.put(4, 0.57m);
            ERTRAGSANTEIL.put(5, 0.57m);
            ERTRAGSANTEIL.put(6, 0.56m);
            ERTRAGSANTEIL.put(7, 0.56m);
            ERTRAGSANTEIL.put(8, 0.56m);
            ERTRAGSANTEIL.put(9, 0.55m);
            ERTRAGSANTEIL.put(10, 0.55m);
            ERTRAGSANTEIL.put(11, 0.54m);
            ERTRAGSANTEIL.put(12, 0.54m);
            ERTRAGSANTEIL.put(13, 0.53m);
            ERTRAGSANTEIL.put(14, 0.53m);
            ERTRAGSANTEIL.put(15, 0.52m);
            ERTRAGSANTEIL.put(16, 0.52m);
            ERTRAGSANTEIL.put(17, 0.51m);
            ERTRAGSANTEIL.put(18, 0.51m);
            ERTRAGSANTEIL.put(19, 0.50m);
            ERTRAGSANTEIL.put(20, 0.50m);
            ERTRAGSANTEIL.put(21, 0.49m);
            ERTRAGSANTEIL.put(22, 0.49m);
            ERTRAGSANTEIL.put(23, 0.48m);
            ERTRAGSANTEIL.put(24, 0.48m);
            ERTRAGSANTEIL.put(25, 0.47m);
            ERTRAGSANTEIL.put(26, 0.47m);
            ERTRAGSANTEIL.put(27, 0.46m);
            ERTRAGSANTEIL.put(28, 0.45m);
            ERTRAGSANTEIL.put(29, 0.45m);
            ERTRAGSANTEIL.put(30, 0.44m);
            ERTRAGSANTEIL.put(31, 0.44m);
            ERTRAGSANTEIL.put(32, 0.43m);
            ERTRAGSANTEIL.put(33, 0.42m);
            ERTRAGSANTEIL.put(34, 0.42m);
            ERTRAGSANTEIL.put(35, 0.41m);
            ERTRAGSANTEIL.put(36, 0.40m);
            ERTRAGSANTEIL.put(37, 0.40m);
            ERTRAGSANTEIL.put(38, 0.39m);
            ERTRAGSANTEIL.put(39, 0.38m);
            ERTRAGSANTEIL.put(40, 0.38m);
            ERTRAGSANTEIL.put(41, 0.37m);
            ERTRAGSANTEIL.put(42, 0.36m);
            ERTRAGSANTEIL.put(43, 0.35m);
            ERTRAGSANTEIL.put(44, 0.35m);
            ERTRAGSANTEIL.put(45, 0.34m);
            ERTRAGSANTEIL.put(46, 0.33m);
            ERTRAGSANTEIL.put(47, 0.33m);
            ERTRAGSANTEIL.put(48, 0.32m);
            ERTRAGSANTEIL.put(49, 0.31m);
            ERTRAGSANTEIL.put(50, 0.30m);
            ERTRAGSANTEIL.put(51, 0.29m);
            ERTRAGSANTEIL.put(52, 0.29m);
            ERTRAGSANTEIL.put(53, 0.28m);
            ERTRAGSANTEIL.put(54, 0.27m);
            ERTRAGSANTEIL.put(55, 0.26m);
            ERTRAGSANTEIL.put(56, 0.26m);
            ERTRAGSANTEIL.put(57, 0.25m);
            ERTRAGSANTEIL.put(58, 0.24m);
            ERTRAGSANTEIL.put(59, 0.23m);
            ERTRAGSANTEIL.put(60, 0.22m);
            ERTRAGSANTEIL.put(61, 0.22m);
            ERTRAGSANTEIL.put(62, 0.21m);
            ERTRAGSANTEIL.put(63, 0.20m);
            ERTRAGSANTEIL.put(64, 0.19m);
            ERTRAGSANTEIL.put(65, 0.18m);
            ERTRAGSANTEIL.put(66, 0.18m);
            ERTRAGSANTEIL.put(67, 0.17m);
            ERTRAGSANTEIL.put(68, 0.16m);
            ERTRAGSANTEIL.put(69, 0.15m);
            ERTRAGSANTEIL.put(70, 0.15m);
            ERTRAGSANTEIL.put(71, 0.14m);
            ERTRAGSANTEIL.put(72, 0.13m);
            ERTRAGSANTEIL.put(73, 0.13m);
            ERTRAGSANTEIL.put(74, 0.12m);
            ERTRAGSANTEIL.put(75, 0.11m);
            ERTRAGSANTEIL.put(76, 0.10m);
            ERTRAGSANTEIL.put(77, 0.10m);
            ERTRAGSANTEIL.put(78, 0.09m);
            ERTRAGSANTEIL.put(79, 0.09m);
            ERTRAGSANTEIL.put(80, 0.08m);
            ERTRAGSANTEIL.put(81, 0.07m);
            ERTRAGSANTEIL.put(82, 0.07m);
            ERTRAGSANTEIL.put(83, 0.06m);
            ERTRAGSANTEIL.put(84, 0.06m);
            ERTRAGSANTEIL.put(85, 0.05m);
            ERTRAGSANTEIL.put(86, 0.05m);
            ERTRAGSANTEIL.put(87, 0.05m);
            ERTRAGSANTEIL.put(88, 0.04m);
            ERTRAGSANTEIL.put(89, 0.04m);
            ERTRAGSANTEIL.put(90, 0.04m);
            ERTRAGSANTEIL.put(91, 0.04m);
            ERTRAGSANTEIL.put(92, 0.03m);
            ERTRAGSANTEIL.put(93, 0.03m);
            ERTRAGSANTEIL.put(94, 0.02m);
            ERTRAGSANTEIL.put(95, 0.02m);
            ERTRAGSANTEIL.put(96, 0.02m);
            ERTRAGSANTEIL.put(97, 0.01m);
        }

        /// <summary>
        /// Names the year the constants here belong to. The year-based getters below take their
        /// year as an argument and do not read this value.
        /// </summary>
        public int getBasisJahr()
        {
            return 2017;
        }

        public decimal getSolidaritaetszuschlagSatz()
        {
            return 0.055m;
        }

        /// <summary>
        /// Returns 0.08 only for BAYERN and BADEN_WUERTTEMBERG and 0.09 otherwise. A null argument
        /// compares unequal to both, so it gets 0.09, and so does UNBEKANNT.
        /// </summary>
        public decimal getKirchensteuerSatz(Bundesland? bundesland)
        {
            if (bundesland != Bundesland.BAYERN && bundesland != Bundesland.BADEN_WUERTTEMBERG)
            {
                return 0.09m;
            }

            return 0.08m;
        }

        /// <summary>
        /// Switching on the nullable value sends null to the default branch, so null yields 0.07.
        /// UNBEKANNT yields 0.05 here, unlike the 0.09 it gets from getKirchensteuerSatz.
        /// </summary>
        public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
        {
            switch (bundesland)
            {
                case Bundesland.HAMBURG:
                    return 0.04m;
                case Bundesland.BERLIN:
                case Bundesland.BRANDENBURG:
                case Bundesland.MEKLENBURG_VORPOMMERN:
                case Bundesland.SACHSEN:
                case Bundesland.SACHSEN_ANHALT:
                case Bundesland.THUERINGEN:
                case Bundesland.UNBEKANNT:
                    return 0.05m;
                case Bundesland.BADEN_WUERTTEMBERG:
                case Bundesland.NIEDERSACHSEN:
                case Bundesland.SCHLESWIG_HOLSTEIN:
                    return 0.06m;
                case Bundesland.BAYERN:
                case Bundesland.BREMEN:
                case Bundesland.HESSEN:
                case Bundesland.NORDRHEIN_WESTFALEN:
                case Bundesland.RHEINLAND_PFALZ:
                case Bundesland.SAARLAND:
                // The named labels just above share this return with default, so they and any enum
                // value not listed all yield 0.07.
                default:
                    return 0.07m;
            }
        }

        /// <summary>
        /// These amounts are plain decimal constants. They depend on no argument or state.
        /// </summary>
        public decimal getZusaetzlicherFB363()
        {
            return 1800m;
        }

        public decimal getSparerfreibetrag()
        {
            return 801m;
        }

        public decimal getArbeitnehmerpauschbetrag()
        {
            return 1000m;
        }

        public decimal getSonderausgabenpauschale()
        {
            return 36m;
        }

        public decimal getSonstigeEinkuenfteFreipauschale()
        {
            return 102m;
        }

        public decimal getVersorgungsbezuegeFreipauschale()
        {
            return 102m;
        }

        public decimal getKindergeldStufe1()
        {
            return 2304m;
        }

        public decimal getKindergeldStufe2()
        {
            return 2376m;
        }

        public decimal getKindergeldStufe3()
        {
            return 2676m;
        }

        public decimal getKinderfreibetrag()
        {
            return 7356m;
        }

        public decimal getSolidaritaetszuschlagFreibetragsgrenze()
        {
            return 972m;
        }

        public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 13905m;
        }

        public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 15419m;
        }

        public decimal getFaktorUebergangszoneSoli()
        {
            return 0.2m;
        }


        public decimal getEntlastungsbetragAlleinerziehende()
        {
            return 1908m;
        }

        public decimal getGrundfreibetrag()
        {
            return 8820m;
        }

        /// <summary>
        /// Ages from 97 up return 0.01 without a map lookup. Ages 0 to 96 read the table, so 65
        /// gives 0.18.
        /// </summary>
        public decimal getErtragsanteilSatz(int alter)
        {
            if (alter >= 97)
            {
                return 0.01m;
            }

            if (ERTRAGSANTEIL.containsKey(alter))
            {
                return ERTRAGSANTEIL.get(alter);
            }

            // Only negative ages get here, because every age from 0 to 96 is a key. They yield 0
            // rather than an error.
            return 0m;
        }

        /// <summary>
        /// The rate is 0.5 up to 2005. It then rises 0.02 a year to 0.80 in 2020 (2010 gives 0.5 +
        /// 0.02·5 = 0.60), then 0.01 a year from 0.81 in 2021 to 0.99 in 2039.
        /// </summary>
        public decimal getKohortensteuerSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.5m;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.5m + 0.02m * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.8m + 0.01m * (jahr - 2020);
            }
            // Every year after 2039 yields the full rate of 1.
            return 1m;
        }

        /// <summary>
        /// The rate is 0.4 up to 2005. It falls 0.016 a year to 0.16 in 2020, then 0.008 a year
        /// (2021 gives 0.152, 2039 gives 0.008), and reaches 0 from 2040.
        /// </summary>
        public decimal getVersorgungsfreibetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.4m;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.4m - 0.016m * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.16m - 0.008m * (jahr - 2020);
            }
            return 0m;
        }

        /// <summary>
        /// The arithmetic is done in int and widened to decimal on return, so results stay whole
        /// numbers. The cap falls 120 a year from 3000 to 1200 in 2020, then 60 a year: 1140 in
        /// 2021, 60 in 2039, and 0 after that.
        /// </summary>
        public decimal getVersorgungsfreibetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return 3000;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return (3000 - 120*(jahr - 2005));
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return (1200 - 60*(jahr - 2020));
            }
            return 0;
        }

        /// <summary>
        /// Same three-phase shape as the cap. The amount falls 36 a year from 900 to 360 in 2020,
        /// then 18 a year: 342 in 2021, 18 in 2039, and 0 from 2040.
        /// </summary>
        public decimal getZuschlagVersorgungsfreibetrag(int jahr)
        {
            if (jahr <= 2005)
            {
                return 900;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return (900 - 36*(jahr - 2005));
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return (360 - 18*(jahr - 2020));
            }
            return 0;
        }

        /// <summary>
        /// Uses the same schedule as getVersorgungsfreibetragSatz, so the two return equal rates
        /// for every year. For example, 2015 gives 0.4 − 0.016·10 = 0.24 from both.
        /// </summary>
        public decimal getAltersentlastungsbetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.4m;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.4m - 0.016m * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.16m - 0.008m * (jahr - 2020);
            }
            return 0m;
        }

        /// <summary>
        /// The cap falls 76 a year from 1900 to 760 in 2020, then 38 a year: 722 in 2021, 38 in
        /// 2039, and 0 after that. As in the other year-based caps, the second phase starts where
        /// the first ends, so the schedule has no jump at 2020/2021.
        /// </summary>
        public decimal getAltersentlastungsbetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return 1900;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return (1900 - 76*(jahr - 2005));
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return (760 - 38*(jahr - 2020));
            }
            return 0;
        }

        /// <summary>
        /// A flat 240 per call. Any scaling, for example per child, is left to the caller.
        /// </summary>
        public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
        {
            return 240m;
        }

        public decimal getGewerbesteuermesszahl()
        {
            return 0.035m;
        }

        public decimal getKoerperschaftssteuersatz()
        {
            return 0.15m;
        }
    }
}
