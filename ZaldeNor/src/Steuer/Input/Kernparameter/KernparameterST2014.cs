/*
 * Supplies a fixed set of numeric parameters through the IKernparameterST interface, mostly as
 * constants. A static constructor fills a shared age-to-rate map once, before any member runs, and
 * getErtragsanteilSatz reads from it. Rates that take a Bundesland are chosen by matching the
 * state. Several methods take a year and follow piecewise linear schedules that break after 2005,
 * 2020 and 2039. The instance holds no state of its own, so the one cached object that
 * KernparameterST hands out can be shared by every caller.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterST2014 : IKernparameterST
    {
        /// <summary>
        /// Age-to-rate table with an entry for every age from 0 to 97; it is written only in the
        /// static constructor and read only by getErtragsanteilSatz.
        /// </summary>
        private static readonly IMapJN<int, decimal> ERTRAGSANTEIL;

        /// <summary>
        /// Runs once before the class is first used, so the map is complete before any lookup; the
        /// rates never rise as the key grows, going from 0.59 at 0 down to 0.01 at 97.
        /// </summary>
        static KernparameterST2014()
        {
            ERTRAGSANTEIL = new MapJN<int, decimal>();
            ERTRAGSANTEIL.put(0, 0.59M);
            ERTRAGSANTEIL.put(1, 0.59M);
            ERTRAGSANTEIL.put(2, 0.58M);
            ERTRAGSANTEIL.put(3, 0.58M);
            ERTRAGSANTEIL.put(4, 0.57M);
            ERTRAGSANTEIL.put(5, 0.57M);
            ERTRAGSANTEIL.put(6, 0.56M);
            ERTRAGSANTEIL.put(7, 0.56M);
            ERTRAGSANTEIL.put(8, 0.56M);
            ERTRAGSANTEIL.put(9, 0.55M);
            ERTRAGSANTEIL.put(10, 0.55M);
            ERTRAGSANTEIL.put(11, 0.54M);
            ERTRAGSANTEIL.put(12, 0.54M);
            ERTRAGSANTEIL.put(13, 0.53M);
            ERTRAGSANTEIL.put(14, 0.53M);
            ERTRAGSANTEIL.put(15, 0.52M);
            ERTRAGSANTEIL.put(16, 0.52M);
            ERTRAGSANTEIL.put(17, 0.51M);
            ERTRAGSANTEIL.put(18, 0.51M);
            ERTRAGSANTEIL.put(19, 0.50M);
            ERTRAGSANTEIL.put(20, 0.50M);
            ERTRAGSANTEIL.put(21, 0.49M);
            ERTRAGSANTEIL.put(22, 0.49M);
            ERTRAGSANTEIL.put(23, 0.48M);
            ERTRAGSANTEIL.put(24, 0.48M);
            ERTRAGSANTEIL.put(25, 0.47M);
            ERTRAGSANTEIL.put(26, 0.47M);
            ERTRAGSANTEIL.put(27, 0.46M);
            ERTRAGSANTEIL.put(28, 0.45M);
            ERTRAGSANTEIL.put(29, 0.45M);
            ERTRAGSANTEIL.put(30, 0.44M);
            ERTRAGSANTEIL.put(31, 0.44M);
            ERTRAGSANTEIL.put(32, 0.43M);
            ERTRAGSANTEIL.put(33, 0.42M);
            ERTRAGSANTEIL.put(34, 0.42M);
            ERTRAGSANTEIL.put(35, 0.41M);
            ERTRAGSANTEIL.put(36, 0.40M);
            ERTRAGSANTEIL.put(37, 0.40M);
            ERTRAGSANTEIL.put(38, 0.39M);
            ERTRAGSANTEIL.put(39, 0.38M);
            ERTRAGSANTEIL.put(40, 0.38M);
            ERTRAGSANTEIL.put(41, 0.37M);
            ERTRAGSANTEIL.put(42, 0.36M);
            ERTRAGSANTEIL.put(43, 0.35M);
            ERTRAGSANTEIL.put(44, 0.35M);
            ERTRAGSANTEIL.put(45, 0.34M);
            ERTRAGSANTEIL.put(46, 0.33M);
            ERTRAGSANTEIL.put(47, 0.33M);
            ERTRAGSANTEIL.put(48, 0.32M);
            ERTRAGSANTEIL.put(49, 0.31M);
            ERTRAGSANTEIL.put(50, 0.30M);
            ERTRAGSANTEIL.put(51, 0.29M);
            ERTRAGSANTEIL.put(52, 0.29M);
            ERTRAGSANTEIL.put(53, 0.28M);
            ERTRAGSANTEIL.put(54, 0.27M);
            ERTRAGSANTEIL.put(55, 0.26M);
            ERTRAGSANTEIL.put(56, 0.26M);
            ERTRAGSANTEIL.put(57, 0.25M);
            ERTRAGSANTEIL.put(58, 0.24M);
            ERTRAGSANTEIL.put(59, 0.23M);
            ERTRAGSANTEIL.put(60, 0.22M);
            ERTRAGSANTEIL.put(61, 0.22M);
            ERTRAGSANTEIL.put(62, 0.21M);
            ERTRAGSANTEIL.put(63, 0.20M);
            ERTRAGSANTEIL.put(64, 0.19M);
            ERTRAGSANTEIL.put(65, 0.18M);
            ERTRAGSANTEIL.put(66, 0.18M);
            ERTRAGSANTEIL.put(67, 0.17M);
            ERTRAGSANTEIL.put(68, 0.16M);
            ERTRAGSANTEIL.put(69, 0.15M);
            ERTRAGSANTEIL.put(70, 0.15M);
            ERTRAGSANTEIL.put(71, 0.14M);
            ERTRAGSANTEIL.put(72, 0.13M);
            ERTRAGSANTEIL.put(73, 0.13M);
            ERTRAGSANTEIL.put(74, 0.12M);
            ERTRAGSANTEIL.put(75, 0.11M);
            ERTRAGSANTEIL.put(76, 0.10M);
            ERTRAGSANTEIL.put(77, 0.10M);
            ERTRAGSANTEIL.put(78, 0.09M);
            ERTRAGSANTEIL.put(79, 0.09M);
            ERTRAGSANTEIL.put(80, 0.08M);
            ERTRAGSANTEIL.put(81, 0.07M);
            ERTRAGSANTEIL.put(82, 0.07M);
            ERTRAGSANTEIL.put(83, 0.06M);
            ERTRAGSANTEIL.put(84, 0.06M);
            ERTRAGSANTEIL.put(85, 0.05M);
            ERTRAGSANTEIL.put(86, 0.05M);
            ERTRAGSANTEIL.put(87, 0.05M);
            ERTRAGSANTEIL.put(88, 0.04M);
            ERTRAGSANTEIL.put(89, 0.04M);
            ERTRAGSANTEIL.put(90, 0.04M);
            ERTRAGSANTEIL.put(91, 0.04M);
            ERTRAGSANTEIL.put(92, 0.03M);
            ERTRAGSANTEIL.put(93, 0.03M);
            ERTRAGSANTEIL.put(94, 0.02M);
            ERTRAGSANTEIL.put(95, 0.02M);
            ERTRAGSANTEIL.put(96, 0.02M);
            ERTRAGSANTEIL.put(97, 0.01M);

        }

        /// <summary>
        /// Returns the year this set is built for, although KernparameterST also hands this object
        /// out for every year before 2014.
        /// </summary>
        public int getBasisJahr()
        {
            return 2014;
        }

        public decimal getSolidaritaetszuschlagSatz()
        {
            return 0.055M;
        }

        /// <summary>
        /// Bundesland.Bayern.Equals compares against the boxed nullable value, so a null state or
        /// any other state falls through to 0.09; only Bayern and BadenWuerttemberg get 0.08.
        /// </summary>
        public decimal getKirchensteuerSatz(Bundesland? bundesland)
        {
            if (Bundesland.Bayern.Equals(bundesland)
                    || Bundesland.BadenWuerttemberg.Equals(bundesland))
            {
                return 0.08M;
            }
            return 0.09M;
        }

        public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
        {
            // A null state matches no case and takes the default branch, which gives 0.07 like the
            // Bayern group; for example, Hamburg gives 0.04, Sachsen 0.05 and Niedersachsen 0.06.
            switch (bundesland)
            {
                case Bundesland.Hamburg:
                    return 0.04M;
                case Bundesland.Berlin:
                case Bundesland.Brandenburg:
                case Bundesland.MecklenburgVorpommern:
                case Bundesland.Sachsen:
                case Bundesland.SachsenAnhalt:
                case Bundesland.Thueringen:
                    return 0.05M;
                case Bundesland.BadenWuerttemberg:
                case Bundesland.Niedersachsen:
                case Bundesland.Schleswigholstein:
                    return 0.06M;
                case Bundesland.Bayern:
                case Bundesland.Bremen:
                case Bundesland.Hessen:
                case Bundesland.Nordrheinwestfalen:
                case Bundesland.RheinlandPfalz:
                case Bundesland.Saarland:
                    return 0.07M;
                default:
                    return 0.07M;
            }
        }

        public decimal getZusaetzlicherFB363()
        {
            return 1800;
        }

        public decimal getSparerfreibetrag()
        {
            return 801;
        }

        public decimal getArbeitnehmerpauschbetrag()
        {
            return 1000;
        }

        public decimal getSonderausgabenpauschale()
        {
            return 36;
        }

        public decimal getSonstigeEinkuenfteFreipauschale()
        {
            return 102;
        }

        public decimal getVersorgungsbezuegeFreipauschale()
        {
            return 102;
        }

        /// <summary>
        /// The three Kindergeld tiers are separate constants; this class does not pick a tier, so
        /// callers choose which one applies.
        /// </summary>
        public decimal getKindergeldStufe1()
        {
            return 2208;
        }

        public decimal getKindergeldStufe2()
        {
            return 2280;
        }

        public decimal getKindergeldStufe3()
        {
            return 2580;
        }

        public decimal getKinderfreibetrag()
        {
            return 7008;
        }

        /// <summary>
        /// These Soli thresholds and the factor below are fixed values that take no input; callers
        /// decide how they combine.
        /// </summary>
        public decimal getSolidaritaetszuschlagFreibetragsgrenze()
        {
            return 972;
        }

        public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 13477;
        }

        public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
        {
            return 14991;
        }

        public decimal getFaktorUebergangszoneSoli()
        {
            return 0.2M;
        }

        public decimal getEntlastungsbetragAlleinerziehende()
        {
            return 1308;
        }

        public decimal getGrundfreibetrag()
        {
            return 8354;
        }

        /// <summary>
        /// Ages of 97 and above return 0.01 without touching the map. Ages 0 to 96 all have
        /// entries, so the fallback of 0 is reached only for a negative age. Example: alter 65
        /// finds key 65 and returns 0.18.
        /// </summary>
        public decimal getErtragsanteilSatz(int alter)
        {
            if (alter >= 97)
            {
                return 0.01M;
            }
            if (ERTRAGSANTEIL.containsKey(alter))
            {
                return ERTRAGSANTEIL.get(alter);
            }
            return 0;
        }

        /// <summary>
        /// The rate depends only on the year passed in, not on getBasisJahr. It is 0.5 up to 2005,
        /// rises 0.02 per year to 0.80 in 2020, then rises 0.01 per year to 0.99 in 2039, and is 1
        /// from 2040. Example: 2014 gives 0.5 + 0.02 * 9 = 0.68.
        /// </summary>
        public decimal getKohortensteuerSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.5M;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.5M + 0.02M * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.8M + 0.01M * (jahr - 2020);
            }
            return 1;
        }

        /// <summary>
        /// Falls from 0.4 by 0.016 per year to 0.16 in 2020, then by 0.008 per year to 0.008 in
        /// 2039, and is 0 from 2040; for example, 2014 gives 0.4 - 0.016 * 9 = 0.256.
        /// </summary>
        public decimal getVersorgungsfreibetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.4M;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.4M - 0.016M * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.16M - 0.008M * (jahr - 2020);
            }
            return 0;
        }

        /// <summary>
        /// Uses the same year breaks: 3000 falls by 120 per year to 1200 in 2020, then by 60 per
        /// year to 60 in 2039, then becomes 0; for example, 2014 gives 3000 - 120 * 9 = 1920.
        /// </summary>
        public decimal getVersorgungsfreibetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return 3000;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 3000 - 120 * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 1200 - 60 * (jahr - 2020);
            }
            return 0;
        }

        /// <summary>
        /// Starts at 900 and falls by 36 per year to 360 in 2020, then by 18 per year to 18 in
        /// 2039, then becomes 0. Every value is 30 percent of getVersorgungsfreibetragHoechst for
        /// the same year; for example, 2014 gives 900 - 324 = 576 against 1920.
        /// </summary>
        public decimal getZuschlagVersorgungsfreibetrag(int jahr)
        {
            if (jahr <= 2005)
            {
                return 900;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 900 - 36 * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 360 - 18 * (jahr - 2020);
            }
            return 0;
        }

        /// <summary>
        /// Uses the same formula as getVersorgungsfreibetragSatz, so both return equal values for
        /// every year; changing one leaves the other as it is.
        /// </summary>
        public decimal getAltersentlastungsbetragSatz(int jahr)
        {
            if (jahr <= 2005)
            {
                return 0.4M;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 0.4M - 0.016M * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 0.16M - 0.008M * (jahr - 2020);
            }
            return 0;
        }

        /// <summary>
        /// Starts at 1900 and falls by 76 per year to 760 in 2020, then by 38 per year to 38 in
        /// 2039, then becomes 0; for example, 2014 gives 1900 - 76 * 9 = 1216.
        /// </summary>
        public decimal getAltersentlastungsbetragHoechst(int jahr)
        {
            if (jahr <= 2005)
            {
                return 1900;
            }
            if (jahr >= 2006 && jahr <= 2020)
            {
                return 1900 - 76 * (jahr - 2005);
            }
            if (jahr >= 2021 && jahr <= 2039)
            {
                return 760 - 38 * (jahr - 2020);
            }
            return 0;
        }

        public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
        {
            throw new NotImplementedException();
        }

        public decimal getGewerbesteuermesszahl()
        {
            return 0.035M;
        }

        public decimal getKoerperschaftssteuersatz()
        {
            return 0.15M;
        }
    }
}
