
/*
 * Supplies the fixed tax parameters for base year 2016 through IKernparameterST. Most getters
 * return flat constants. Church tax rates are chosen by a Bundesland switch, and yield-share rates
 * come from an age-keyed table built once by the static constructor. The year-indexed allowances
 * and rates follow piecewise linear schedules. The static map is the sole shared state; it is
 * read-only after construction, so the methods can be called in any order.
 */
using Common_Base_Calc.Types.Enums;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
	///<summary>
	///Kernparameter für das Steuerjahr 2016.
	///</summary>
	///<seealso cref="IKernparameterST"/>
	public class KernparameterST2016 : IKernparameterST
	{
		/// <summary>
		/// Age-to-rate table with one entry per age from 0 to 97 inclusive; read by
		/// getErtragsanteilSatz.
		/// </summary>
		private static readonly IMapJN<int, decimal> ERTRAGSANTEIL;


		/// <summary>
		/// Runs once before the first use of the class, so the table is complete before any lookup;
		/// the rates never increase as age rises, falling from 0.59 to 0.01.
		/// </summary>
		static KernparameterST2016 ()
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

		/// <see cref="IKernparameterST.getBasisJahr"></see>
		public int getBasisJahr ()
		{
			// Returns a fixed year; the year-indexed methods below take their year as an argument
			// and do not consult this value.
			return 2016;
		}

		/// <see cref="IKernparameterST.getSolidaritaetszuschlagSatz"></see>
		public decimal getSolidaritaetszuschlagSatz ()
		{
			return 0.055M;
		}

		/// <see cref="IKernparameterST.getKirchensteuerSatz"></see>
		public decimal getKirchensteuerSatz (Bundesland? bundesland)
		{
			// A null Bundesland compares unequal to both states, so null gets 0.09; only Bayern
			// and Baden_Württemberg get 0.08.
			if (bundesland != Bundesland.Bayern && bundesland != Bundesland.Baden_Württemberg)
			{
				return 0.09M;
			}
			return 0.08M;
		}

		/// <see cref="IKernparameterST.getKirchensteuerSatzPauschal"></see>
		public decimal getKirchensteuerSatzPauschal (Bundesland? bundesland)
		{
			// Null and any enum value not listed fall to the default of 0.07, whereas Unbekannt is
			// mapped explicitly to 0.05.
			switch (bundesland)
			{
				case Bundesland.Hamburg:
					return 0.04M;
				case Bundesland.Berlin:
				case Bundesland.Brandenburg:
				case Bundesland.Mecklenburg_Vorpommern:
				case Bundesland.Sachsen:
				case Bundesland.Sachsen_Anhalt:
				case Bundesland.Thüringen:
				case Bundesland.Unbekannt:
					return 0.05M;
				case Bundesland.Baden_Württemberg:
				case Bundesland.Niedersachsen:
				case Bundesland.Schleswig_Holstein:
					return 0.06M;
				case Bundesland.Bayern:
				case Bundesland.Bremen:
				case Bundesland.Hessen:
				case Bundesland.NRW:
				case Bundesland.Rheinland_Pfalz:
				case Bundesland.Saarland:
					return 0.07M;
				default:
					return 0.07M;
			}
		}

		/// <see cref="IKernparameterST.getZusaetzlicherFB363"></see>
		public decimal getZusaetzlicherFB363 ()
		{
			return 1800M;
		}

		/// <see cref="IKernparameterST.getSparerfreibetrag"></see>
		public decimal getSparerfreibetrag ()
		{
			return 801M;
		}

		/// <see cref="IKernparameterST.getArbeitnehmerpauschbetrag"></see>
		public decimal getArbeitnehmerpauschbetrag ()
		{
			return 1000M;
		}

		/// <see cref="IKernparameterST.getSonderausgabenpauschale"></see>
		public decimal getSonderausgabenpauschale ()
		{
			return 36M;
		}

		/// <see cref="IKernparameterST.getSonstigeEinkuenfteFreipauschale"></see>
		public decimal getSonstigeEinkuenfteFreipauschale ()
		{
			return 102M;
		}

		/// <see cref="IKernparameterST.getVersorgungsbezuegeFreipauschale"></see>
		public decimal getVersorgungsbezuegeFreipauschale ()
		{
			return 102M;
		}

		/// <see cref="IKernparameterST.getKindergeldStufe1"></see>
		public decimal getKindergeldStufe1 ()
		{
			// The three Kindergeld stages rise from 2280 through 2352 to 2652.
			return 2280M;
		}

		/// <see cref="IKernparameterST.getKindergeldStufe2"></see>
		public decimal getKindergeldStufe2 ()
		{
			return 2352M;
		}

		/// <see cref="IKernparameterST.getKindergeldStufe3"></see>
		public decimal getKindergeldStufe3 ()
		{
			return 2652M;
		}

		/// <see cref="IKernparameterST.getKinderfreibetrag"></see>
		public decimal getKinderfreibetrag ()
		{
			return 7248M;
		}

		/// <see cref="IKernparameterST.getSolidaritaetszuschlagFreibetragsgrenze"></see>
		public decimal getSolidaritaetszuschlagFreibetragsgrenze ()
		{
			return 972M;
		}

		/// <see cref="IKernparameterST.getUntereZuversteuerndeEinkommenSoliFreigrenze"></see>
		public decimal getUntereZuversteuerndeEinkommenSoliFreigrenze ()
		{
			// Together with the upper bound below, this marks a band from 13712 to 15220.
			return 13712M;
		}

		/// <see cref="IKernparameterST.getObereZuversteuerndeEinkommenSoliFreigrenze"></see>
		public decimal getObereZuversteuerndeEinkommenSoliFreigrenze ()
		{
			return 15220M;
		}

		/// <see cref="IKernparameterST.getFaktorUebergangszoneSoli"></see>
		public decimal getFaktorUebergangszoneSoli ()
		{
			// Fixed factor of 0.2, returned alongside the lower and upper bounds above.
			return 0.2M;
		}

		/// <see cref="IKernparameterST.getEntlastungsbetragAlleinerziehende"></see>
		public decimal getEntlastungsbetragAlleinerziehende ()
		{
			return 1908M;
		}
		
		/// <see cref="IKernparameterST.getGrundfreibetrag"></see>
		public decimal getGrundfreibetrag ()
		{
			return 8652M;
		}

		/// <see cref="IKernparameterST.getErtragsanteilSatz(int)"></see>
		public decimal getErtragsanteilSatz (int alter)
		{
			// Ages of 97 and above return 0.01 before the lookup, so ages past the table's last
			// key still get a rate.
			if (alter >= 97)
			{
				return 0.01M;
			}
			// Only negative ages miss the table, and they get 0.
			if (ERTRAGSANTEIL.containsKey(alter))
			{
				return ERTRAGSANTEIL.get(alter);
			}
			return 0M;
		}

		/// <see cref="IKernparameterST.getKohortensteuerSatz"></see>
		public decimal getKohortensteuerSatz (int jahr)
		{
			// Rises by 0.02 per year up to 2020 and by 0.01 per year after that, joining without
			// gaps: 2016 gives 0.5 + 0.02 × 11 = 0.72, 2020 gives 0.80, 2021 gives 0.81, 2039
			// gives 0.99, and 2040 onward gives 1.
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
			return 1M;
		}

		/// <see cref="IKernparameterST.getVersorgungsfreibetragSatz"></see>
		public decimal getVersorgungsfreibetragSatz (int jahr)
		{
			// Falls by 0.016 per year up to 2020 and by 0.008 per year after that: 2016 gives 0.4
			// − 0.176 = 0.224, 2020 gives 0.16, 2021 gives 0.152, 2039 gives 0.008, and 2040
			// onward gives 0.
			if (jahr <= 2005)
			{
				return 0.4M;
			}
			if (jahr >= 2006 && jahr <= 2020)
			{
				return 0.4M + -0.016M * (jahr - 2005);
			}
			if (jahr >= 2021 && jahr <= 2039)
			{
				return 0.16M - 0.008M * (jahr - 2020);
			}
			return 0M;
		}

		/// <see cref="IKernparameterST.getVersorgungsfreibetragHoechst"></see>
		public decimal getVersorgungsfreibetragHoechst (int jahr)
		{
			// Computed in int arithmetic and widened to decimal on return. The step is 120 per
			// year up to 2020 and 60 per year after that: 2016 gives 3000 − 1320 = 1680, 2020
			// gives 1200, 2039 gives 60, and 2040 onward gives 0.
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

		/// <see cref="IKernparameterST.getZuschlagVersorgungsfreibetrag"></see>
		public decimal getZuschlagVersorgungsfreibetrag (int jahr)
		{
			// Falls by 36 per year up to 2020 and by 18 per year after that: 2016 gives 900 − 396
			// = 504, 2020 gives 360, 2039 gives 18, and 2040 onward gives 0.
			if (jahr <= 2005)
			{
				return 900M;
			}
			if (jahr >= 2006 && jahr <= 2020)
			{
				return 900 - 36 * (jahr - 2005);
			}
			if (jahr >= 2021 && jahr <= 2039)
			{
				return 360 - 18 * (jahr - 2020);
			}
			return 0M;
		}

		/// <see cref="IKernparameterST.getAltersentlastungsbetragSatz"></see>
		public decimal getAltersentlastungsbetragSatz (int jahr)
		{
			// Uses the same schedule and numbers as getVersorgungsfreibetragSatz, so 2016 again
			// gives 0.224; a change to one does not carry over to the other.
			if (jahr <= 2005)
			{
				return 0.4M;
			}
			if (jahr >= 2006 && jahr <= 2020)
			{
				return 0.4M + -0.016M * (jahr - 2005);
			}
			if (jahr >= 2021 && jahr <= 2039)
			{
				return 0.16M - 0.008M * (jahr - 2020);
			}
			return 0M;
		}

		/// <see cref="IKernparameterST.getAltersentlastungsbetragHoechst"></see>
		public decimal getAltersentlastungsbetragHoechst (int jahr)
		{
			// For 2016 this gives 1900 − 76 × 11 = 1064, and the two segments meet at 760 in 2020.
			// 2039 gives 38, and 2040 onward gives 0.
			if (jahr <= 2005)
			{
				return 1900M;
			}
			if (jahr >= 2006 && jahr <= 2020)
			{
				return 1900 - 76 * (jahr - 2005); //76 = 1900 / 25 
			}
			if (jahr >= 2021 && jahr <= 2039)
			{
				return 760 - 38 * (jahr - 2020); //38 = 1900 / 50 
			}
			return 0M;
		}

		/// <see cref="IKernparameterST.getEntlastungsbetragAlleinerziehendeKinderzuschlag"></see>
		public decimal getEntlastungsbetragAlleinerziehendeKinderzuschlag ()
		{
			// Fixed amount of 240, returned alongside getEntlastungsbetragAlleinerziehende's 1908.
			return 240M;
		}
	
		/// <see cref="IKernparameterST.getGewerbesteuermesszahl"></see>
		public decimal getGewerbesteuermesszahl ()
		{
			// Constant rate of 0.035 that does not depend on year or state.
			return 0.035M;
		}

		/// <see cref="IKernparameterST.getKoerperschaftssteuersatz"></see>
		public decimal getKoerperschaftssteuersatz ()
		{
			// Constant rate of 0.15, a flat value with no year or Bundesland input.
			return 0.15M;
		}
	}
}
