/*
 * Supplies fixed tax parameters for base year 2015 through the IKernparameterST contract. Most
 * getters return constant amounts or rates and ignore any state. The year-dependent getters
 * compute phase-in or phase-out values piecewise: a flat value up to 2005, one linear step per
 * year through 2020, a smaller step per year through 2039, and a final constant after that. The
 * only shared state is a static age-to-rate table that is filled once and read by
 * getErtragsanteilSatz.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterST2015 : IKernparameterST
    {
        /// <summary>
        /// Maps an age to its rate for getErtragsanteilSatz. It is static, so every instance shares
        /// the one table, which is written only in the static constructor and read afterwards.
        /// </summary>
        private static readonly IMapJN<int, decimal> ERTRAGSANTEIL;

        /// <summary>
        /// Runs once before the class is first used. It fills keys 0 through 97 with rates that
        /// never rise as the age grows, falling from 0.59 to 0.01.
        /// </summary>
        static KernparameterST2015()
        {
            ERTRAGSANTEIL = new MapJN<int, decimal>();
            // Casting the double literal to decimal rounds to 15 significant digits, so each entry
            // is stored as exactly the two-digit rate written here.
            ERTRAGSANTEIL.put(0, (decimal)0.59);
            ERTRAGSANTEIL.put(1, (decimal)0.59);
            ERTRAGSANTEIL.put(2, (decimal)0.58);
            ERTRAGSANTEIL.put(3, (decimal)0.58);
            ERTRAGSANTEIL.put(4, (decimal)0.57);
            ERTRAGSANTEIL.put(5, (decimal)0.57);
            ERTRAGSANTEIL.put(6, (decimal)0.56);
            ERTRAGSANTEIL.put(7, (decimal)0.56);
            ERTRAGSANTEIL.put(8, (decimal)0.56);
            ERTRAGSANTEIL.put(9, (decimal)0.55);
            ERTRAGSANTEIL.put(10, (decimal)0.55);
            ERTRAGSANTEIL.put(11, (decimal)0.54);
            ERTRAGSANTEIL.put(12, (decimal)0.54);
            ERTRAGSANTEIL.put(13, (decimal)0.53);
            ERTRAGSANTEIL.put(14, (decimal)0.53);
            ERTRAGSANTEIL.put(15, (decimal)0.52);
            ERTRAGSANTEIL.put(16, (decimal)0.52);
            ERTRAGSANTEIL.put(17, (decimal)0.51);
            ERTRAGSANTEIL.put(18, (decimal)0.51);
            ERTRAGSANTEIL.put(19, (decimal)0.50);
            ERTRAGSANTEIL.put(20, (decimal)0.50);
            ERTRAGSANTEIL.put(21, (decimal)0.49);
            ERTRAGSANTEIL.put(22, (decimal)0.49);
            ERTRAGSANTEIL.put(23, (decimal)0.48);
            ERTRAGSANTEIL.put(24, (decimal)0.48);
            ERTRAGSANTEIL.put(25, (decimal)0.47);
            ERTRAGSANTEIL.put(26, (decimal)0.47);
            ERTRAGSANTEIL.put(27, (decimal)0.46);
            ERTRAGSANTEIL.put(28, (decimal)0.45);
            ERTRAGSANTEIL.put(29, (decimal)0.45);
            ERTRAGSANTEIL.put(30, (decimal)0.44);
            ERTRAGSANTEIL.put(31, (decimal)0.44);
            ERTRAGSANTEIL.put(32, (decimal)0.43);
            ERTRAGSANTEIL.put(33, (decimal)0.42);
            ERTRAGSANTEIL.put(34, (decimal)0.42);
            ERTRAGSANTEIL.put(35, (decimal)0.41);
            ERTRAGSANTEIL.put(36, (decimal)0.40);
            ERTRAGSANTEIL.put(37, (decimal)0.40);
            ERTRAGSANTEIL.put(38, (decimal)0.39);
            ERTRAGSANTEIL.put(39, (decimal)0.38);
            ERTRAGSANTEIL.put(40, (decimal)0.38);
            ERTRAGSANTEIL.put(41, (decimal)0.37);
            ERTRAGSANTEIL.put(42, (decimal)0.36);
            ERTRAGSANTEIL.put(43, (decimal)0.35);
            ERTRAGSANTEIL.put(44, (decimal)0.35);
            ERTRAGSANTEIL.put(45, (decimal)0.34);
            ERTRAGSANTEIL.put(46, (decimal)0.33);
            ERTRAGSANTEIL.put(47, (decimal)0.33);
            ERTRAGSANTEIL.put(48, (decimal)0.32);
            ERTRAGSANTEIL.put(49, (decimal)0.31);
            ERTRAGSANTEIL.put(50, (decimal)0.30);
            ERTRAGSANTEIL.put(51, (decimal)0.29);
            ERTRAGSANTEIL.put(52, (decimal)0.29);
            ERTRAGSANTEIL.put(53, (decimal)0.28);
            ERTRAGSANTEIL.put(54, (decimal)0.27);
            ERTRAGSANTEIL.put(55, (decimal)0.26);
            ERTRAGSANTEIL.put(56, (decimal)0.26);
            ERTRAGSANTEIL.put(57, (decimal)0.25);
            ERTRAGSANTEIL.put(58, (decimal)0.24);
            ERTRAGSANTEIL.put(59, (decimal)0.23);
            ERTRAGSANTEIL.put(60, (decimal)0.22);
            ERTRAGSANTEIL.put(61, (decimal)0.22);
            ERTRAGSANTEIL.put(62, (decimal)0.21);
            ERTRAGSANTEIL.put(63, (decimal)0.20);
            ERTRAGSANTEIL.put(64, (decimal)0.19);
            ERTRAGSANTEIL.put(65, (decimal)0.18);
            ERTRAGSANTEIL.put(66, (decimal)0.18);
            ERTRAGSANTEIL.put(67, (decimal)0.17);
            ERTRAGSANTEIL.put(68, (decimal)0.16);
            ERTRAGSANTEIL.put(69, (decimal)0.15);
            ERTRAGSANTEIL.put(70, (decimal)0.15);
            ERTRAGSANTEIL.put(71, (decimal)0.14);
            ERTRAGSANTEIL.put(72, (decimal)0.13);
            ERTRAGSANTEIL.put(73, (decimal)0.13);
            ERTRAGSANTEIL.put(74, (decimal)0.12);
            ERTRAGSANTEIL.put(75, (decimal)0.11);
            ERTRAGSANTEIL.put(76, (decimal)0.10);
            ERTRAGSANTEIL.put(77, (decimal)0.10);
            ERTRAGSANTEIL.put(78, (decimal)0.09);
            ERTRAGSANTEIL.put(79, (decimal)0.09);
            ERTRAGSANTEIL.put(80, (decimal)0.08);
            ERTRAGSANTEIL.put(81, (decimal)0.07);
            ERTRAGSANTEIL.put(82, (decimal)0.07);
            ERTRAGSANTEIL.put(83, (decimal)0.06);
            ERTRAGSANTEIL.put(84, (decimal)0.06);
            ERTRAGSANTEIL.put(85, (decimal)0.05);
            ERTRAGSANTEIL.put(86, (decimal)0.05);
            ERTRAGSANTEIL.put(87, (decimal)0.05);
            ERTRAGSANTEIL.put(88, (decimal)0.04);
            ERTRAGSANTEIL.put(89, (decimal)0.04);
            ERTRAGSANTEIL.put(90, (decimal)0.04);
            ERTRAGSANTEIL.put(91, (decimal)0.04);
            ERTRAGSANTEIL.put(92, (decimal)0.03);
            ERTRAGSANTEIL.put(93, (decimal)0.03);
            ERTRAGSANTEIL.put(94, (decimal)0.02);
            ERTRAGSANTEIL.put(95, (decimal)0.02);
            ERTRAGSANTEIL.put(96, (decimal)0.02);
            ERTRAGSANTEIL.put(97, (decimal)0.01);
        }

        /// <summary>
        /// Gives the year these parameters belong to. It is fixed at 2015 and does not depend on
        /// the year arguments taken by the phase-in methods below.
        /// </summary>
        public int getBasisJahr()
        {
            return 2015;
        }

        public decimal getSolidaritaetszuschlagSatz()
        {
            return (decimal)0.055;
        }

        /// <summary>
        /// A null state is unequal to both enum values, so it gets the 9% rate, as does every state
        /// other than these two.
        /// </summary>
        public decimal getKirchensteuerSatz(Bundesland? bundesland)
        {
            // Only Bayern and Baden-Württemberg fall through to the 8% rate.
            if (bundesland != Bundesland.BAYERN && bundesland != Bundesland.BADEN_WUERTTEMBERG)
            {
                return (decimal)0.09;
            }

            return (decimal)0.08;
        }

        public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
        {
            // A null state skips the switch and takes the 7% fallback at the end.
            if (bundesland != null)
            {
                // Groups the states into a 4%, 5%, 6% or 7% flat church tax rate. Any enum value
                // not listed also leaves the switch and gets the 7% fallback.
                switch (bundesland)
                {
                    case Bundesland.HAMBURG:
                        return (decimal)0.04;
                    case Bundesland.BERLIN:
                    case Bundesland.BRANDENBURG:
                    case Bundesland.MECKLENBURG_VORPOMMERN:
                    case Bundesland.SACHSEN:
                    case Bundesland.SACHSEN_ANHALT:
                    case Bundesland.THUERINGEN:
                    case Bundesland.ST_NICHT_ERHEBUNGSPFLICHTIG:
                        return (decimal)0.05;
                    case Bundesland.BADEN_WUERTTEMBERG:
                    case Bundesland.NIEDERSACHSEN:
                    case Bundesland.SCHLESWIG_HOLSTEIN:
                        return (decimal)0.06;
                    case Bundesland.BAYERN:
                    case Bundesland.BREMEN:
                    case Bundesland.HESSEN:
                    case Bundesland.NORDRHEIN_WESTFALEN:
                    case Bundesland.RHEINLAND_PFALZ:
                    case Bundesland.SAARLAND:
                        return (decimal)0.07;
                }
            }

            return (decimal)0.07;
        }

        /// <summary>
        /// From here on, most getters return fixed euro amounts. A change to any of them affects
        /// every caller using the 2015 parameters.
        /// </summary>
        public decimal getZusaetzlicherFB363()
        {
            return new decimal(1800);
        }

        public decimal getSparerfreibetrag()
        {
            return new decimal(801);
        }

        public decimal getArbeitnehmerpauschbetrag()
        {
            return new decimal(1000);
        }

        public decimal getSonderausgabenpauschale()
        {
            return new decimal(36);
        }

        public decimal getSonstigeEinkuenfteFreipauschale()
        {
            return new decimal(102);
        }

        public decimal getVersorgungsbezuegeFreipauschale()
        {
            return new decimal(102);
        }

        /// <summary>
        /// The three child benefit tiers rise from 2256 to 2328 to 2628. The caller chooses which
        /// tier applies.
        /// </summary>
        public decimal getKindergeldStufe1()
        {
            return new decimal(2256);
        }

        public decimal getKindergeldStufe2()
        {
            return new decimal(2328);
        }

        public decimal getKindergeldStufe3()
        {
            return new decimal(2628);
        }

        public decimal getKinderfreibetrag()
        {
            return new decimal(7152);
        }

        /// <summary>
        /// These four solidarity surcharge values are constants only. How the exemption limit, the
        /// income bounds and the transition factor combine is decided by the caller.
        /// </summary>
        public decimal getSolidaritaetszuschlagFreibetragsgrenze()
        {
            return new decimal(972);
        }

        public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return new decimal(13570);
        }

        public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return new decimal(15081);
        }

        public decimal getFaktorUebergangszoneSoli()
        {
            return (decimal)0.20;
        }

        public decimal getEntlastungsbetragAlleinerziehende()
        {
            return new decimal(1908);
        }

        public decimal getGrundfreibetrag()
        {
            return new decimal(8472);
        }

        /// <summary>
        /// Returns the rate for a given age. Ages of 97 or more return 0.01, ages 0 to 96 come from
        /// the table, and any age missing from the table, such as a negative one, returns 0.
        /// </summary>
        public decimal getErtragsanteilSatz(int alter)
        {
            // This guard also covers ages above 97, which the table does not hold.
            if (alter >= 97)
            {
                return (decimal)0.01;
            }

            if (ERTRAGSANTEIL.containsKey(alter))
            {
                return ERTRAGSANTEIL.get(alter);
            }

            return new decimal(0);
        }

        /// <summary>
        /// Rises from 0.50 to 1 over the years. For example, 2010 gives 0.50 + 0.02 × 5 = 0.60. In
        /// 2020 the first phase ends at 0.80, so the second phase continues without a jump: 2021
        /// gives 0.81 and 2039 gives 0.99. Every year from 2040 returns 1.
        /// </summary>
        public decimal getKohortensteuerSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return (decimal)0.50;
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return (decimal)0.50 + (decimal)0.02 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return (decimal)0.80 + (decimal)0.01 * (jahr - 2020);
            }

            return new decimal(1);
        }

        /// <summary>
        /// Falls from 0.4 to 0. For example, 2020 gives 0.4 − 0.016 × 15 = 0.16, which is where the
        /// second phase starts. 2021 gives 0.152, 2039 gives 0.008, and from 2040 the result is 0.
        /// </summary>
        public decimal getVersorgungsfreibetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return (decimal)0.4;
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return (decimal)0.4 - (decimal)0.016 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return (decimal)0.16 - (decimal)0.008 * (jahr - 2020);
            }

            return new decimal(0);
        }

        /// <summary>
        /// The arithmetic runs in int and is then converted to decimal on return. For example, 2020
        /// gives 3000 − 120 × 15 = 1200, 2021 gives 1140, 2039 gives 60, and from 2040 the result
        /// is 0.
        /// </summary>
        public decimal getVersorgungsfreibetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return new decimal(3000);
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return 3000 - 120 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return 1200 - 60 * (jahr - 2020);
            }

            return new decimal(0);
        }

        /// <summary>
        /// Uses the same two-phase pattern in int arithmetic. For example, 2020 gives 900 − 36 × 15
        /// = 360, 2039 gives 360 − 18 × 19 = 18, and from 2040 the result is 0.
        /// </summary>
        public decimal getZuschlagVersorgungsfreibetrag(int jahr)
        {
            if (jahr <= 2005)
            {
                return new decimal(900);
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return 900 - 36 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return 360 - 18 * (jahr - 2020);
            }

            return new decimal(0);
        }

        /// <summary>
        /// Computes exactly the same schedule as getVersorgungsfreibetragSatz. If one of the two is
        /// changed, the other keeps its old values unless it is changed as well.
        /// </summary>
        public decimal getAltersentlastungsbetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return (decimal)0.4;
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return (decimal)0.4 - (decimal)0.016 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return (decimal)0.16 - (decimal)0.008 * (jahr - 2020);
            }

            return new decimal(0);
        }

        /// <summary>
        /// For example, 2020 gives 1900 − 76 × 15 = 760, 2021 gives 722, 2039 gives 760 − 38 × 19 =
        /// 38, and from 2040 the result is 0.
        /// </summary>
        public decimal getAltersentlastungsbetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return new decimal(1900);
            }

            if (jahr >= 2006 && jahr <= 2020)
            {
                return 1900 - 76 * (jahr - 2005);
            }

            if (jahr >= 2021 && jahr <= 2039)
            {
                return 760 - 38 * (jahr - 2020);
            }

            return new decimal(0);
        }

        /// <summary>
        /// Adds a fixed 240 to the single-parent relief amount. How many times it is applied is up
        /// to the caller.
        /// </summary>
        public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
        {
            return new decimal(240);
        }

        /// <summary>
        /// Returns the trade tax base rate and the corporate tax rate as plain fractions: 3.5% here
        /// and 15% below.
        /// </summary>
        public decimal getGewerbesteuermesszahl()
        {
            return (decimal)0.035;
        }

        public decimal getKoerperschaftssteuersatz()
        {
            return (decimal)0.15;
        }
    }
}
