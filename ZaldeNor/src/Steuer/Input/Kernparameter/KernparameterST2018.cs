/*
 * Supplies fixed tax parameters for base year 2018 through IKernparameterST. Most getters return
 * constants. The church tax rates depend on a Bundesland, one rate comes from an age-indexed
 * table, and several amounts fall linearly over a calendar year in two stages. The only shared
 * state is the static ERTRAGSANTEIL map: the static constructor fills it once, before any member
 * of the class is first used, and afterwards only getErtragsanteilSatz reads it. Every other
 * method is stateless and reads no fields, so instances are interchangeable and no call order is
 * needed.
 */
namespace ZaldeNor.Steuer.Input.Kernparameter
{
   using Common_Base_Calc.Types.Enums;
   using EvraRia.Collection;
   using EvraRia.Collection.Interfaces;

   public class KernparameterST2018 : IKernparameterST
   {
      /// <summary>
      /// Keyed by age from 0 to 97, each key set exactly once, with fractional rates that never
      /// rise as the age increases. It is static, so all instances share the one table, and nothing
      /// writes to it after the static constructor.
      /// </summary>
      private static readonly IMapJN<int, decimal> ERTRAGSANTEIL;

      /// <summary>
      /// The runtime runs this once, before the first instance is created or a static member is
      /// accessed. So the table is complete before getErtragsanteilSatz can read it.
      /// </summary>
      static KernparameterST2018()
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
      /// This is a fixed constant. The year-dependent getters below take their year as a parameter
      /// and do not use it.
      /// </summary>
      public int getBasisJahr()
      {
         return 2018;
      }

      public decimal getSolidaritaetszuschlagSatz()
      {
         return 0.055M;
      }

      public decimal getKirchensteuerSatz(Bundesland? bundesland)
      {
         // Equals compares against a nullable argument, so a null bundesland matches neither state
         // and gets 0.09. For example, BAYERN gives 0.08, while HAMBURG or null gives 0.09.
         if (Bundesland.BADEN_WÜRTEMBERG.Equals(bundesland) || Bundesland.BAYERN.Equals(bundesland))
         {
            return 0.08M;
         }
         else
         {
            return 0.09M;
         }
      }

      public decimal getKirchensteuerSatzPauschal(Bundesland? bundesland)
      {
         // A null state returns early with 0.07, so the switch below always works on an actual
         // enum value.
         if (!bundesland.HasValue)
         {
            return 0.07M;
         }

         switch (bundesland.GetValueOrDefault())
         {
            case Bundesland.HAMBURG:
               return 0.04M;

            case Bundesland.BERLIN:
            case Bundesland.BRANDENBURG:
            case Bundesland.MECKLENBURG_VORPOMMERN:
            case Bundesland.SACHSEN:
            case Bundesland.SACHSEN_ANHALT:
            case Bundesland.THÜRINGEN:
            case Bundesland.AUSLAND:
               return 0.05M;

            case Bundesland.BADEN_WÜRTEMBERG:
            case Bundesland.NIEDERSACHSEN:
            case Bundesland.SCHLESWIG_HOLSTEIN:
               return 0.06M;

            case Bundesland.BAYERN:
            case Bundesland.BREMEN:
            case Bundesland.HESSEN:
            case Bundesland.NORDRHEIN_WESTFALEN:
            case Bundesland.RHEINLAND_PFALZ:
            case Bundesland.SAARLAND:
               return 0.07M;

            // Any Bundesland value not listed above, including one added to the enum later, falls
            // here and gets the same 0.07 as the group just before.
            default:
               return 0.07M;
         }
      }

      public decimal getZusaetzlicherFB363()
      {
         // This returns zero, so callers that add this amount see no change for this year.
         return 0;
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

      public decimal getKindergeldStufe1()
      {
         return 2328;
      }

      public decimal getKindergeldStufe2()
      {
         return 2400;
      }

      public decimal getKindergeldStufe3()
      {
         return 2700;
      }

      public decimal getKinderfreibetrag()
      {
         return 7428;
      }

      public decimal getSolidaritaetszuschlagFreibetragsgrenze()
      {
         return 972;
      }

      public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze()
      {
         return 14098;
      }

      public decimal getObereZuversteuerndeEinkommenSoliFreigrenze()
      {
         return 15610;
      }

      public decimal getFaktorUebergangszoneSoli()
      {
         return 0.2M;
      }

      public decimal getEntlastungsbetragAlleinerziehende()
      {
         return 1908;
      }

      public decimal getGrundfreibetrag()
      {
         return 9000;
      }

      /// <summary>
      /// Ages of 97 and above return 0.01 without touching the map. Ages 0 to 96 come from the
      /// table, so age 65 gives 0.18 and age 0 gives 0.59.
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

         // This is reached only for ages below 0, which have no key in the table, so a negative
         // age yields a zero rate rather than an error.
         return 0;
      }

      /// <summary>
      /// The rate is 0.5 up to 2005, then rises by 0.02 a year to 0.8 in 2020, then by 0.01 a year
      /// to 0.99 in 2039, and is 1 from 2040 on. For 2018 it is 0.5 + 0.02 * 13 = 0.76. There is no
      /// jump between stages, since 2021 gives 0.81.
      /// </summary>
      public decimal getKohortensteuerSatz(int jahr)
      {
         if (jahr <= 2005)
         {
            return 0.5M;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            return 0.5M + 0.02M * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 0.8M + 0.01M * (jahr - 2020);
         }
         else
         {
            return 1;
         }
      }

      /// <summary>
      /// The rate is 0.4 up to 2005 and falls by 0.016 a year to 0.16 in 2020, then by 0.008 a year
      /// to 0.008 in 2039, and is 0 from 2040. For 2018 it is 0.4 - 0.016 * 13 = 0.192.
      /// </summary>
      public decimal getVersorgungsfreibetragSatz(int jahr)
      {
         if (jahr <= 2005)
         {
            return 0.4M;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            return 0.4M - 0.016M * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 0.16M - 0.008M * (jahr - 2020);
         }
         else
         {
            return 0;
         }
      }

      /// <summary>
      /// The amount falls by 120 a year from 3000 to 1200 in 2020, then by 60 a year to 60 in 2039,
      /// and is 0 afterwards. For 2018 it is 3000 - 120 * 13 = 1440.
      /// </summary>
      public decimal getVersorgungsfreibetragHoechst(int jahr)
      {
         if (jahr <= 2005)
         {
            return 3000;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            // The arithmetic is done in int and then converted to decimal. Within the years this
            // branch accepts, the result stays small and cannot overflow.
            return 3000 - 120 * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 1200 - 60 * (jahr - 2020);
         }
         else
         {
            return 0;
         }
      }

      /// <summary>
      /// The amount falls by 36 a year from 900 to 360 in 2020, then by 18 a year to 18 in 2039,
      /// and is 0 from 2040. For 2018 it is 900 - 36 * 13 = 432.
      /// </summary>
      public decimal getZuschlagVersorgungsfreibetrag(int jahr)
      {
         if (jahr <= 2005)
         {
            return 900;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            return 900 - 36 * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 360 - 18 * (jahr - 2020);
         }
         else
         {
            return 0;
         }
      }

      /// <summary>
      /// This uses the same formula and breakpoints as getVersorgungsfreibetragSatz but is written
      /// out separately, so editing one does not change the other. For 2018 it also gives 0.192.
      /// </summary>
      public decimal getAltersentlastungsbetragSatz(int jahr)
      {
         if (jahr <= 2005)
         {
            return 0.4M;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            return 0.4M - 0.016M * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 0.16M - 0.008M * (jahr - 2020);
         }
         else
         {
            return 0;
         }
      }

      /// <summary>
      /// The amount falls by 76 a year from 1900 to 760 in 2020, then by 38 a year to 38 in 2039,
      /// and is 0 afterwards. For 2018 it is 1900 - 76 * 13 = 912.
      /// </summary>
      public decimal getAltersentlastungsbetragHoechst(int jahr)
      {
         if (jahr <= 2005)
         {
            return 1900;
         }
         else if (jahr >= 2006 && jahr <= 2020)
         {
            return 1900 - 76 * (jahr - 2005);
         }
         else if (jahr >= 2021 && jahr <= 2039)
         {
            return 760 - 38 * (jahr - 2020);
         }
         else
         {
            return 0;
         }
      }

      public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag()
      {
         return 240;
      }

      public decimal getGewerbesteuermesszahl()
      {
         // This is a plain rate constant, and nothing in this class scales it by year or state.
         return 0.035M;
      }

      public decimal getKoerperschaftssteuersatz()
      {
         return 0.15M;
      }
   }
}
