/*
 * Supplies the fixed tax parameters for base year 2020 through IKernparameterST. Most getters
 * return constants. Two pick a church-tax rate by federal state, one reads a share from a static
 * age table, and six compute a value by year from piecewise linear schedules. The age table is
 * filled once by the static constructor and is only read after that. No instance state exists, so
 * calls need no order.
 */
using System;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    /// <summary>
    /// Every member returns values that do not depend on the instance, so any two instances give
    /// identical results.
    /// </summary>
    public class KernparameterST2020 : IKernparameterST
    {
        /// <summary>
        /// Maps ages 0 to 97 to shares. Going down the table, the share never rises and falls from
        /// 0.59 to 0.01. The map is static, so all instances share it.
        /// </summary>
        private static readonly IMapJN<int, decimal> ERTRAGSANTEIL;
        
        /// <summary>
        /// The runtime runs this once, before the first use of the class, so the table is complete
        /// before any getter reads it. Ages above 97 get no key; the getter handles them.
        /// </summary>
        static KernparameterST2020()
        {
            ERTRAGSANTEIL = new MapJN<int, decimal>();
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
        /// The schedule methods do not read this value; each of them writes its year bounds as
        /// literals.
        /// </summary>
        public int getBasisJahr()
        {
            return 2020;
        }

        public decimal getSolidaritaetszuschlagSatz()
        {
            return 0.055m;
        }

        /// <summary>
        /// A null state is not equal to either named state, so it gets 0.09, like every state other
        /// than Bayern and Baden-Württemberg.
        /// </summary>
        public decimal getKirchensteuerSatz(Bundesland? bundesland)
        {
            // Any state other than the two named ones gets 0.09. For example, HESSEN yields 0.09
            // and BAYERN yields 0.08.
            if (!bundesland.Equals(Bundesland.BAYERN) && !bundesland.Equals(Bundesland.BADEN_WUERTTEMBERG))
            {
                return 0.09m;
            }

            return 0.08m;
        }

        public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
        {
            // A null state matches no case. It falls through to the return after the switch, as
            // does any enum value not listed. For example, HAMBURG yields 0.04 and SACHSEN yields
            // 0.05.
            switch (bundesland)
            {
                case Bundesland.HAMBURG:
                    return 0.04m;
                case Bundesland.BERLIN:
                case Bundesland.BRANDENBURG:
                case Bundesland.MECKLENBURG_VORPOMMERN:
                case Bundesland.SACHSEN:
                case Bundesland.SACHSEN_ANHALT:
                case Bundesland.THUERINGEN:
                case Bundesland.AUSLAND:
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
                    return 0.07m;
            }

            // The fallback has the same value as the last case group, so a null or unlisted state
            // is charged 0.07.
            return 0.07m;
        }

        /// <summary>
        /// Always returns zero, so adding this amount leaves a sum unchanged.
        /// </summary>
        public decimal getZusaetzlicherFB363()
        {
            return 0m;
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
            // The int 204 is multiplied by the decimal 12m, which gives the decimal 2448.
            return 204*12m;
        }

        public decimal getKindergeldStufe2()
        {
            // 210 times 12 gives 2520.
            return 210*12m;
        }

        public decimal getKindergeldStufe3()
        {
            // 235 times 12 gives 2820.
            return 235*12m;
        }

        public decimal getKinderfreibetrag()
        {
            return 7812m;
        }

        public decimal getSolidaritaetszuschlagFreibetragsgrenze()
        {
            return 972m;
        }

        /// <summary>
        /// This is the lower of two bounds. The upper bound, 15610, comes from the next getter.
        /// </summary>
        public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 14098m;
        }

        public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 15610m;
        }

        /// <summary>
        /// Returns a constant factor of 0.2. No member of this class uses it.
        /// </summary>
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
            return 9408m;
        }

        /// <summary>
        /// Ages 97 and above always yield 0.01, the table's last share. Any age with no table key,
        /// such as a negative one, yields 0 rather than throwing.
        /// </summary>
        public decimal getErtragsanteilSatz(int alter)
        {
            // This test comes before the lookup, so 97 and every greater age return 0.01 without
            // reading the map.
            if (alter >= 97) return 0.01m;
            // The key is checked before get, so this code never depends on what get does with a
            // missing key. For example, age 40 yields 0.38.
            if (ERTRAGSANTEIL.containsKey(alter)) return ERTRAGSANTEIL.get(alter);
            return 0m;
        }

        public decimal getKohortensteuerSatz(int jahr)
        {
            // The schedule is continuous at its joins. 2005 yields 0.5. Then it rises by 0.02 a
            // year to 0.8 in 2020, by 0.01 a year to 0.99 in 2039, and from 2040 on it is 1. For
            // example, 2010 gives 0.5 + 0.02 * 5 = 0.6.
            if (jahr <= 2005) return 0.5m;
            if (jahr >= 2006 && jahr <= 2020) return 0.5m + 0.02m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 0.8m + 0.01m * (jahr - 2020);
            return 1m;
        }

        public decimal getVersorgungsfreibetragSatz(int jahr)
        {
            // The rate falls from 0.4 up to 2005, by 0.016 a year, to 0.16 in 2020. It then falls
            // by 0.008 a year to 0.008 in 2039 and is 0 from 2040. For example, 2012 gives 0.4 -
            // 0.112 = 0.288.
            if (jahr <= 2005) return 0.4m;
            if (jahr >= 2006 && jahr <= 2020) return 0.4m - 0.016m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 0.16m - 0.008m * (jahr - 2020);
            return 0m;
        }

        public decimal getVersorgungsfreibetragHoechst(int jahr)
        {
            // The product 120 * (jahr - 2005) is computed in int and then subtracted from a
            // decimal. Values: 3000 up to 2005, 1200 in 2020, 60 in 2039, 0 after that.
            if (jahr <= 2005) return 3000m;
            if (jahr >= 2006 && jahr <= 2020) return 3000m - 120 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 1200m - 60 * (jahr - 2020);
            return 0m;
        }

        public decimal getZuschlagVersorgungsfreibetrag(int jahr)
        {
            // The whole expression is int and becomes decimal on return. Values: 900 up to 2005,
            // 900 - 36 * 15 = 360 in 2020, 360 - 18 * 19 = 18 in 2039, and 0 from 2040.
            if (jahr <= 2005) return 900m;
            if (jahr >= 2006 && jahr <= 2020) return 900 - 36 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 360 - 18 * (jahr - 2020);
            return 0m;
        }

        public decimal getAltersentlastungsbetragSatz(int jahr)
        {
            // This schedule is the same year by year as getVersorgungsfreibetragSatz, so both
            // return 0.288 for 2012.
            if (jahr <= 2005) return 0.4m;
            if (jahr >= 2006 && jahr <= 2020) return 0.4m - 0.016m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 0.16m - 0.008m * (jahr - 2020);
            return 0m;
        }

        public decimal getAltersentlastungsbetragHoechst(int jahr)
        {
            // Values: 1900 up to 2005, 1900 - 76 * 15 = 760 in 2020, 760 - 38 * 19 = 38 in 2039,
            // and 0 from 2040.
            if (jahr <= 2005) return 1900m;
            if (jahr >= 2006 && jahr <= 2020) return 1900 - 76 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039) return 760 - 38 * (jahr - 2020);
            return 0m;
        }

        /// <summary>
        /// Returns a constant 240, separate from the 1908 that getEntlastungsbetragAlleinerziehende
        /// returns.
        /// </summary>
        public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
        {
            return 240m;
        }

        public decimal getGewerbesteuermesszahl()
        {
            // Returns the constant 0.035 whatever the year or state.
            return 0.035m;
        }

        public decimal getKoerperschaftssteuersatz()
        {
            // Returns the constant 0.15.
            return 0.15m;
        }
    }
}
