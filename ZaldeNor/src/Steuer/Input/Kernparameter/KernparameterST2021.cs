/*
 * Supplies the tax parameter set whose getBasisJahr is 2021: fixed rates and amounts returned as
 * constants, plus values that depend on year or age and are computed by formula or table lookup. A
 * static constructor fills the shared ERTRAGSANTEIL map once, before getErtragsanteilSatz can read
 * it. The methods that take jahr are piecewise linear, with a first step ending at 2020 and a
 * second at 2039. Each second-step formula, evaluated at 2020, gives the same value the first step
 * ends on, so the curves have no jumps there. Only getObereZuversteuerndeEinkommenSoliFreigrenze
 * combines other getters of this class.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterST2021 : IKernparameterST
    {
        /// <summary>
        /// Maps an integer age to a decimal share; the static readonly reference is shared by every
        /// instance, and its keys run without gaps from 0 to 97 while the shares fall from 0.59 to
        /// 0.01.
        /// </summary>
        private static readonly IMapJN<int, decimal> ERTRAGSANTEIL = new MapJN<int, decimal>();
        /// <summary>
        /// Runs once before the class is first used, so the table is complete before any lookup;
        /// getErtragsanteilSatz answers ages of 97 and above itself, so a put for an age above 97
        /// would never be read.
        /// </summary>
        static KernparameterST2021()
        {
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
        /// KernparameterSTUtil subtracts this from a target year to get the number of inflation
        /// steps applied to the Grundfreibetrag.
        /// </summary>
        public int getBasisJahr()
        {
            return 2021;
        }
        /// <summary>
        /// Also feeds the divisor of getObereZuversteuerndeEinkommenSoliFreigrenze, so changing it
        /// moves that upper limit too.
        /// </summary>
        public decimal getSolidaritaetszuschlagSatz()
        {
            return 0.055m;
        }
        /// <summary>
        /// Null or any state other than these two gets 9 percent, so an unknown state never raises
        /// an error.
        /// </summary>
        public decimal getKirchensteuerSatz(Bundesland? bundesland)
        {
            if (bundesland != Bundesland.BAYERN && bundesland != Bundesland.BADEN_WUERTEMBERG)
                return 0.09m;

            // Reached only for BAYERN and BADEN_WUERTEMBERG.
            return 0.08m;
        }


        /// <summary>
        /// Maps each listed state to a flat rate of 4 to 7 percent; the default branch repeats the
        /// 0.07 group, so null or a state named in no case also gets 0.07 instead of an error.
        /// </summary>
        public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
        {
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
                case Bundesland.BREMERHAVEN:
                    return 0.05m;

                case Bundesland.BADEN_WUERTEMBERG:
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

                default:
                    return 0.07m;
            }
        }
        /// <summary>
        /// Zero, so a caller that adds this amount changes nothing for this year.
        /// </summary>
        public decimal getZusaetzlicherFB363()
        {
            return 0m;
        }

        /// <summary>
        /// Per-person amount; CalculatorAbgeltungsteuer lets a married couple move the unused part
        /// of one partner's amount to the other.
        /// </summary>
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

        /// <summary>
        /// Three Kindergeld levels; which level applies is left to callers.
        /// </summary>
        public decimal getKindergeldStufe1()
        {
            return 2448m;
        }

        public decimal getKindergeldStufe2()
        {
            return 2520m;
        }

        public decimal getKindergeldStufe3()
        {
            return 2820m;
        }

        public decimal getKinderfreibetrag()
        {
            return 7812m;
        }

        public decimal getSolidaritaetszuschlagFreibetragsgrenze()
        {
            return 16956m;
        }

        public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 14098m;
        }
        /// <summary>
        /// Upper limit = Freibetragsgrenze × Faktor / (Faktor − Satz): 16956 × 0.119 = 2017.764,
        /// divided by 0.119 − 0.055 = 0.064 gives 31527.5625, which MathUtilsJN.round is asked to
        /// round to 2 places.
        /// </summary>
        public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return MathUtilsJN.round(getSolidaritaetszuschlagFreibetragsgrenze() * getFaktorUebergangszoneSoli()
                    / (getFaktorUebergangszoneSoli() - getSolidaritaetszuschlagSatz()), 2);
        }
        /// <summary>
        /// Must stay larger than getSolidaritaetszuschlagSatz (0.119 against 0.055), because the
        /// upper limit divides by their difference; an equal value would divide by zero and a
        /// smaller one would give a negative limit.
        /// </summary>
        public decimal getFaktorUebergangszoneSoli()
        {
            return 0.119m;
        }
        public decimal getEntlastungsbetragAlleinerziehende()
        {
            return 1908m;
        }
        /// <summary>
        /// Base amount that KernparameterSTUtil.getGrundfreibetrag raises by inflation for years
        /// after getBasisJahr.
        /// </summary>
        public decimal getGrundfreibetrag()
        {
            return 9408m;
        }
        public decimal getErtragsanteilSatz(int alter)
        {
            // Every age from 97 up gets 0.01, the same as the last table entry, so the table need
            // not grow with age.
            if (alter >= 97)
                return 0.01m;

            // Ages the map holds no entry for, such as negative ones, fall through to 0.
            if (ERTRAGSANTEIL.containsKey(alter))
                return ERTRAGSANTEIL.get(alter);

            return 0;
        }
        /// <summary>
        /// Rises 0.02 per year from 0.5, then 0.01 per year from 0.8: jahr 2010 gives 0.5 + 0.02 ×
        /// 5 = 0.6, jahr 2030 gives 0.8 + 0.01 × 10 = 0.9, and 2039 gives 0.99 before every later
        /// year returns 1.
        /// </summary>
        public decimal getKohortensteuerSatz(int jahr)
        {
            if (jahr <= 2005)
                return 0.5m;
            if (jahr >= 2006 && jahr <= 2020)
                return 0.5m + 0.02m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 0.8m + 0.01m * (jahr - 2020);
            return 1;
        }
        /// <summary>
        /// Falls 0.016 per year from 0.4 to 0.16 at 2020, then 0.008 per year: jahr 2030 gives 0.16
        /// − 0.08 = 0.08, 2039 gives 0.008, and later years give 0.
        /// </summary>
        public decimal getVersorgungsfreibetragSatz(int jahr)
        {
            if (jahr <= 2005)
                return 0.4m;
            if (jahr >= 2006 && jahr <= 2020)
                return 0.4m - 0.016m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 0.16m - 0.008m * (jahr - 2020);
            return 0;
        }
        /// <summary>
        /// Cap falls 120 per year from 3000 to 1200 at 2020, then 60 per year: jahr 2030 gives 1200
        /// − 600 = 600, 2039 gives 60, later years 0; the arithmetic is integer and is converted to
        /// decimal on return.
        /// </summary>
        public decimal getVersorgungsfreibetragHoechst(int jahr)
        {
            if (jahr <= 2005)
                return 3000;
            if (jahr >= 2006 && jahr <= 2020)
                return 3000 - 120 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 1200 - 60 * (jahr - 2020);
            return 0;
        }
        /// <summary>
        /// Falls 36 per year from 900 to 360 at 2020, then 18 per year: jahr 2030 gives 360 − 180 =
        /// 180, 2039 gives 18, later years 0.
        /// </summary>
        public decimal getZuschlagVersorgungsfreibetrag(int jahr)
        {
            if (jahr <= 2005)
                return 900;
            if (jahr >= 2006 && jahr <= 2020)
                return 900 - 36 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 360 - 18 * (jahr - 2020);
            return 0;
        }
        /// <summary>
        /// Same formula as getVersorgungsfreibetragSatz but written separately, so a change to one
        /// leaves the other as it is.
        /// </summary>
        public decimal getAltersentlastungsbetragSatz(int jahr)
        {
            if (jahr <= 2005)
                return 0.4m;
            if (jahr >= 2006 && jahr <= 2020)
                return 0.4m - 0.016m * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 0.16m - 0.008m * (jahr - 2020);
            return 0;
        }
        /// <summary>
        /// Cap falls 76 per year from 1900 to 760 at 2020, then 38 per year: jahr 2030 gives 760 −
        /// 380 = 380, 2039 gives 38, later years 0.
        /// </summary>
        public decimal getAltersentlastungsbetragHoechst(int jahr)
        {
            if (jahr <= 2005)
                return 1900;
            if (jahr >= 2006 && jahr <= 2020)
                return 1900 - 76 * (jahr - 2005);
            if (jahr >= 2021 && jahr <= 2039)
                return 760 - 38 * (jahr - 2020);
            return 0;
        }
        public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
        {
            return 240;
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
