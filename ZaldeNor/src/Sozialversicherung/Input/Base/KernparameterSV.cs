/*
 * Supplies year-specific social insurance figures through a single static lookup. getKernparameter
 * maps a requested year to one of the IKernparameterSV classes and keeps the created object in a
 * static field per year, so all callers asking for the same year share one object. Each year class
 * returns plain constants for limits, reference values and contribution rates, and holds no state
 * of its own. The 2019 and 2020 classes are the exception for the three minimum health assessment
 * bases: they compute these on every call from their own West health and care reference value,
 * rounded through MathUtilsJN.round.
 */
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.SV2014;
using ZaldeNor.Sozialversicherung.SV2015;

namespace ZaldeNor.Sozialversicherung.Input.Base
{
	/// <summary>
	/// Selects the stored parameter set for a year. Each set is created on first request and then
	/// reused for every later call with the same year.
	/// </summary>
	public class KernparameterSV
	{
		/// <summary>
		/// One cache field per stored year; null means that year's set has not been requested yet.
		/// Because the fields are static, they persist for the life of the process and are shared
		/// by every caller.
		/// </summary>
		private static IKernparameterSV instance2014 = null;
		private static IKernparameterSV instance2015 = null;
		private static IKernparameterSV instance2016 = null;
		private static IKernparameterSV instance2017 = null;
        private static IKernparameterSV instance2018 = null;
        private static IKernparameterSV instance2019 = null;
        /// <summary>
        /// This field is filled both by case 2020 and by the default branch. A first call for 2030
        /// therefore creates the same object that a later call for 2020 receives.
        /// </summary>
        private static IKernparameterSV instance2020 = null;

        /// <summary>
        /// The private constructor leaves the static getKernparameter as the only entry point;
        /// KernparameterSV itself is never instantiated from outside.
        /// </summary>
        private KernparameterSV(){}

		/// <summary>
		/// Years up to 2014 share the 2014 set, and years after 2020 share the 2020 set. Callers
		/// project later years from the set's getBasisJahr(), not from the year they asked for.
		/// </summary>
		public static IKernparameterSV getKernparameter(int year)
		{
			// Every year before 2015 falls in this branch, so 2010 returns the same object as
			// 2014.
			if (year <= 2014)
			{
				// The null test means only the first call for any year up to 2014 builds the
				// object; every later call returns that same instance.
				if (instance2014 == null)
					instance2014 = new KernparameterSV2014();
				return instance2014;
			}

			// Only years from 2015 on reach the switch, because the branch above has already
			// returned for everything up to 2014.
			switch (year)
			{
				case 2015:
					if (instance2015 == null)
						instance2015 = new KernparameterSV2015();
					return instance2015;
				// Each case repeats the same create-if-null-then-return pattern against its own
				// field. Supporting another year therefore takes a new field, a new case and a new
				// IKernparameterSV class.
				case 2016:
					if (instance2016 == null)
						instance2016 = new KernparameterSV2016();
					return instance2016;
				case 2017:
					if (instance2017 == null)
						instance2017 = new KernparameterSV2017();
					return instance2017;
                case 2018:
                    if (instance2018 == null)
                        instance2018 = new KernparameterSV2018();
                    return instance2018;
                case 2019:
                    if (instance2019 == null)
                        instance2019 = new KernparameterSV2019();
                    return instance2019;
                case 2020:
                    if (instance2020 == null)
                        instance2020 = new KernparameterSV2020();
                    return instance2020;
                // Any year without its own case, such as 2025, reuses the 2020 instance.
                // KernparameterSVUtil then projects from 2020, for example 2025 - 2020 = 5 years
                // of increases.
                default:
                    // This branch tests and fills the same instance2020 field as case 2020, so
                    // both paths hand out one object.
                    if( instance2020 == null)
                        instance2020 = new KernparameterSV2020();
                    return instance2020;
            }
        }
	}

	/// <summary>
	/// Stored figures with base year 2014 and base month 1. All amounts are fixed monthly values
	/// and need no calculation.
	/// </summary>
	public class KernparameterSV2014 : IKernparameterSV
	{
		/// <summary>
		/// This set also answers for years before 2014, and it still reports 2014 for them.
		/// </summary>
		public int getBasisJahr()
		{
			return 2014;
		}
		
		public int getBasisMonat()
		{
			return 1;
		}
		
		public decimal getMinijobgrenze()
		{
			// The Minijob limit is 450 in every stored set.
			return 450m;
		}
		
		public decimal getMidijobgrenze()
		{
			return 850m;
		}
		
		public decimal getBBGGKV()
		{
			// This is a monthly ceiling: 4050 * 12 = 48600 a year.
			return 4050m;
		}
		
		public decimal getBBGGRV_West()
		{
			return 5950m;
		}
		
		public decimal getBBGGRV_Ost()
		{
			// The East pension ceiling is lower than the West one, 5000 against 5950.
			return 5000m;
		}
		
		public decimal getBezugsgroesse_AVRV_West()
		{
			return 2765m;
		}
		
		public decimal getBezugsgroesse_AVRV_Ost()
		{
			// The pension and unemployment reference value differs between West and East (2765
			// against 2345).
			return 2345m;
		}
		
		public decimal getBezugsgroesse_GKVPV_West()
		{
			return 2765m;
		}
		
		public decimal getBezugsgroesse_GKVPV_Ost()
		{
			// Unlike the AVRV pair, the health and care reference value is the same for East and
			// West, 2765 in both.
			return 2765m;
		}
		
		/// <summary>
		/// A zero increase adds nothing to the health and care reference value when this set is
		/// projected.
		/// </summary>
		public decimal getSteigerungBezugsgroesse_GKVPV_West()
		{
			return 0;
		}
		
		public decimal getSteigerungBezugsgroesse_GKVPV_Ost()
		{
			return 0;
		}
		
		public decimal getBeitragssatzAV()
		{
			return 0.03m;
		}
		
		public decimal getBeitragssatzRV()
		{
			// The pension rate is 18.9 % here, 18.7 % in 2015 and 18.6 % from 2018 on.
			return 0.189m;
		}
		
		public decimal getBeitragssatzAGMinijobRV()
		{
			return 0.15m;
		}
		
		public decimal getMBGMinijobRV()
		{
			return 175m;
		}
		
		public decimal getBeitragssatzAGMinijobKV()
		{
			return 0.13m;
		}
		
		public decimal getBeitragssatzPV()
		{
			return 0.0205m;
		}
		
		public decimal getBeitragssatzGKV()
		{
			// The total health rate equals the sum of the two shares: 0.082 + 0.073 = 0.155. In
			// this set the employee share is 0.009 higher than the employer share.
			return 0.155m;
		}
		
		public decimal getBeitragssatzGKV_AN()
		{
			return 0.082m;
		}
		
		public decimal getBeitragssatzGKV_AG()
		{
			return 0.073m;
		}
		
		public decimal getGeringverdienergrenze() {
			return 325;
		}
		
		public decimal getAnteilGKVBasistarif()
		{
			return 0.96m;
		}
		
		public decimal getBeitragssatzPVZusatzkinderlos()
		{
			return 0.0025m;
		}
		
		public decimal getBeitragssatzGKVErmaessigt()
		{
			// The reduced rate splits the same way: 0.079 + 0.07 = 0.149.
			return 0.149m;
		}
		public decimal getBeitragssatzGKVErmaessigt_AN()
		{
			return 0.079m;
		}
		public decimal getBeitragssatzGKVErmaessigt_AG()
		{
			return 0.07m;
		}
		/// <summary>
		/// Stored directly here. The 2019 and 2020 sets derive these bases from the reference value
		/// instead.
		/// </summary>
		public decimal getMBG_GKVExistenzgruender()
		{
			// This equals half the 2765 reference value: 2765 / 2 = 1382.50.
			return 1382.50m;
		}
		public decimal getMBG_GKVSelbstaendig()
		{
			// This is three quarters of the reference value: 2765 * 0.75 = 2073.75. The 2019 and
			// 2020 sets compute this base as a third of the reference value instead.
			return 2073.75m;
		}
		public decimal getMBG_GKVAllgemein()
		{
			// This is a third of the reference value: 2765 / 3 = 921.666..., stored as 921.67.
			return 921.67m;
		}
		
		public decimal getGleitzonenfaktor() 
		{
			// The factor is stored per set and changes from year to year: 0.7605 here, 0.7585 in
			// 2015.
			return 0.7605m;
		}
		
		public decimal getUmlageU3()
		{
			return 0.0015m;
		}
		
		public decimal getZusatzBeitragGKV()
		{
			return 0;
		}
		
		public decimal getBBGGRVKnappschaft_West()
		{
			// The Knappschaft ceilings sit above the general pension ceilings: 7300 against 5950
			// in the West and 6150 against 5000 in the East.
			return 7300;
		}
		
		public decimal getBBGGRVKnappschaft_Ost()
		{
			return 6150;
		}
		
		public decimal getBeitragssatzKnappschaftRV() 
		{
			// The Knappschaft pension rate, 25.1 %, is stored separately from the general 18.9 %.
			return 0.251m;
		}
		
		public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert() {
			// The int literal widens to decimal without loss. This value falls in later sets: 4168
			// in 2015, 3268 in 2018, and 2968 in 2019 and 2020.
			return 4468;
		}
    }
	
	/// <summary>
	/// Stored figures with base year 2015. The structure matches the 2014 set; only the amounts and
	/// rates differ.
	/// </summary>
	public class KernparameterSV2015 : IKernparameterSV
	{
		public int getBasisJahr()
		{
			return 2015;
		}
		
		public int getBasisMonat()
		{
			return 1;
		}
		
		public decimal getMinijobgrenze()
		{
			return 450m;
		}
		
		public decimal getMidijobgrenze()
		{
			return 850m;
		}
		
		public decimal getBBGGKV()
		{
			// The health ceiling rises from 4050 to 4125, which is 49500 a year.
			return 4125m;
		}
		
		public decimal getBBGGRV_West()
		{
			return 6050m;
		}
		
		public decimal getBBGGRV_Ost()
		{
			return 5200m;
		}
		
		public decimal getBezugsgroesse_AVRV_West()
		{
			return 2835m;
		}
		
		public decimal getBezugsgroesse_AVRV_Ost()
		{
			return 2415m;
		}
		
		public decimal getBezugsgroesse_GKVPV_West()
		{
			return 2835m;
		}
		
		public decimal getBezugsgroesse_GKVPV_Ost()
		{
			return 2835m;
		}
		
		public decimal getSteigerungBezugsgroesse_GKVPV_West()
		{
			return 0;
		}
		
		public decimal getSteigerungBezugsgroesse_GKVPV_Ost()
		{
			return 0;
		}
		
		public decimal getBeitragssatzAV()
		{
			return 0.03m;
		}
		
		public decimal getBeitragssatzRV()
		{
			return 0.187m;
		}
		
		public decimal getBeitragssatzAGMinijobRV()
		{
			return 0.15m;
		}
		
		public decimal getMBGMinijobRV()
		{
			return 175m;
		}
		
		public decimal getBeitragssatzAGMinijobKV()
		{
			return 0.13m;
		}
		
		public decimal getBeitragssatzPV()
		{
			// The care rate is 2.35 %, up from 2.05 % in the 2014 set.
			return 0.0235m;
		}
		public decimal getBeitragssatzGKV()
		{
			// From this set on, the general rate splits evenly: 0.073 + 0.073 = 0.146.
			return 0.146m;
		}
		
		public decimal getBeitragssatzGKV_AN()
		{
			return 0.073m;
		}
		
		public decimal getBeitragssatzGKV_AG()
		{
			return 0.073m;
		}
		
		public decimal getGeringverdienergrenze() {
			return 325;
		}
		
		public decimal getAnteilGKVBasistarif()
		{
			return 0.96m;
		}
		
		public decimal getBeitragssatzPVZusatzkinderlos()
		{
			return 0.0025m;
		}
		
		public decimal getBeitragssatzGKVErmaessigt()
		{
			// The reduced rate also splits evenly: 0.07 + 0.07 = 0.14.
			return 0.14m;
		}
		public decimal getBeitragssatzGKVErmaessigt_AN()
		{
			return 0.07m;
		}

		public decimal getBeitragssatzGKVErmaessigt_AG()
		{
			return 0.07m;
		}

		public decimal getMBG_GKVExistenzgruender()
		{
			// The fixed bases use the same fractions as the 2014 set, now of 2835: 2835 / 2 =
			// 1417.50, 2835 * 0.75 = 2126.25 and 2835 / 3 = 945.
			return 1417.50m;
		}
		
		public decimal getMBG_GKVSelbstaendig()
		{
			return 2126.25m;
		}
		
		public decimal getMBG_GKVAllgemein()
		{
			return 945m;
		}

		/// <summary>
		/// From this set on the additional health contribution is nonzero: 0.9 %, where the 2014
		/// set has 0.
		/// </summary>
		public decimal getZusatzBeitragGKV()
		{
			return 0.009m;
		}
		
		public decimal getGleitzonenfaktor()
		{
			return 0.7585m;
		}
		
		public decimal getUmlageU3()
		{
			return 0.0015m;
		}
		
		public decimal getBBGGRVKnappschaft_West()
		{
			return 7450;
		}
		
		public decimal getBBGGRVKnappschaft_Ost()
		{
			return 6350;
		}
		
		public decimal getBeitragssatzKnappschaftRV()
		{
			return 0.248m;
		}
		
		public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert() {
			return 4168;
		}
    }

    /// <summary>
    /// Stored figures with base year 2018. The minimum assessment bases here are still fixed
    /// amounts.
    /// </summary>
    public class KernparameterSV2018 : IKernparameterSV
    {
        public int getBasisJahr()
        {
            return 2018;
        }

        public int getBasisMonat()
        {
            return 1;
        }

        public decimal getMinijobgrenze()
        {
            return 450m;
        }

        public decimal getMidijobgrenze()
        {
            return 850m;
        }

        public decimal getBBGGKV()
        {
            // The health ceiling is 4425, which is 53100 a year.
            return 4425m;
        }

        public decimal getBBGGRV_West()
        {
            return 6500m;
        }

        public decimal getBBGGRV_Ost()
        {
            return 5800m;
        }

        public decimal getBezugsgroesse_AVRV_West()
        {
            return 3045m;
        }

        public decimal getBezugsgroesse_AVRV_Ost()
        {
            return 2695m;
        }

        public decimal getBezugsgroesse_GKVPV_West()
        {
            return 3045m;
        }

        public decimal getBezugsgroesse_GKVPV_Ost()
        {
            return 3045m;
        }

        public decimal getSteigerungBezugsgroesse_GKVPV_West()
        {
            return 0;
        }

        public decimal getSteigerungBezugsgroesse_GKVPV_Ost()
        {
            return 0;
        }

        public decimal getBeitragssatzAV()
        {
            return 0.03m;
        }

        public decimal getBeitragssatzRV()
        {
            return 0.186m;
        }

        public decimal getBeitragssatzAGMinijobRV()
        {
            return 0.15m;
        }

        public decimal getMBGMinijobRV()
        {
            return 175m;
        }

        public decimal getBeitragssatzAGMinijobKV()
        {
            return 0.13m;
        }

        public decimal getBeitragssatzPV()
        {
            return 0.0255m;
        }
        public decimal getBeitragssatzGKV()
        {
            return 0.146m;
        }

        public decimal getBeitragssatzGKV_AN()
        {
            return 0.073m;
        }

        public decimal getBeitragssatzGKV_AG()
        {
            return 0.073m;
        }

        public decimal getGeringverdienergrenze()
        {
            return 325;
        }

        public decimal getAnteilGKVBasistarif()
        {
            return 0.96m;
        }

        public decimal getBeitragssatzPVZusatzkinderlos()
        {
            return 0.0025m;
        }

        public decimal getBeitragssatzGKVErmaessigt()
        {
            return 0.14m;
        }
        public decimal getBeitragssatzGKVErmaessigt_AN()
        {
            return 0.07m;
        }

        public decimal getBeitragssatzGKVErmaessigt_AG()
        {
            return 0.07m;
        }

        public decimal getMBG_GKVExistenzgruender()
        {
            // These are again fixed fractions of the 3045 reference value: 3045 / 2 = 1522.50,
            // 3045 * 0.75 = 2283.75 and 3045 / 3 = 1015.
            return 1522.50m;
        }

        public decimal getMBG_GKVSelbstaendig()
        {
            return 2283.75m;
        }

        public decimal getMBG_GKVAllgemein()
        {
            return 1015m;
        }

        public decimal getZusatzBeitragGKV()
        {
            // Written as 0.010m, the value keeps its trailing zero in the decimal scale but
            // compares equal to 0.01, i.e. 1.0 %.
            return 0.010m;
        }

        public decimal getGleitzonenfaktor()
        {
            return 0.7547m;
        }

        public decimal getUmlageU3()
        {
            // The U3 levy falls to 0.06 % here, from 0.15 % in the 2014 and 2015 sets.
            return 0.0006m;
        }

        public decimal getBBGGRVKnappschaft_West()
        {
            return 8000;
        }

        public decimal getBBGGRVKnappschaft_Ost()
        {
            return 7150;
        }

        public decimal getBeitragssatzKnappschaftRV()
        {
            return 0.247m;
        }

        public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert()
        {
            return 3268;
        }

    }
    /// <summary>
    /// Stored figures with base year 2019. The three minimum assessment bases are derived from the
    /// West health and care reference value, so changing that value changes them too.
    /// </summary>
    public class KernparameterSV2019 : IKernparameterSV
    {
        public int getBasisJahr()
        {
            return 2019;
        }

        public int getBasisMonat()
        {
            return 1;
        }

        public decimal getMinijobgrenze()
        {
            return 450m;
        }

        /// <summary>
        /// The upper limit rises here from 850 to 1300.
        /// </summary>
        public decimal getMidijobgrenze()
        {
            return 1300m;
        }

        public decimal getBBGGKV()
        {
            // This is a half-euro amount, which decimal holds exactly; 4537.5 * 12 = 54450.
            return 4537.5m;
        }

        public decimal getBBGGRV_West()
        {
            return 6700m;
        }

        public decimal getBBGGRV_Ost()
        {
            return 6150m;
        }

        public decimal getBezugsgroesse_AVRV_West()
        {
            return 3115m;
        }

        public decimal getBezugsgroesse_AVRV_Ost()
        {
            return 2870m;
        }

        public decimal getBezugsgroesse_GKVPV_West()
        {
            return 3115m;
        }

        public decimal getBezugsgroesse_GKVPV_Ost()
        {
            // East equals West again at 3115, while the AVRV East value is 2870.
            return 3115m;
        }

        /// <summary>
        /// A yearly increase of 840 is stored here. The earlier sets stored 0.
        /// </summary>
        public decimal getSteigerungBezugsgroesse_GKVPV_West()
        {
            return 840;
        }

        public decimal getSteigerungBezugsgroesse_GKVPV_Ost()
        {
            return 840;
        }

        public decimal getBeitragssatzAV()
        {
            // The unemployment rate drops to 2.5 %, from 3 % in the earlier sets.
            return 0.025m;
        }

        public decimal getBeitragssatzRV()
        {
            return 0.186m;
        }

        public decimal getBeitragssatzAGMinijobRV()
        {
            return 0.15m;
        }

        public decimal getMBGMinijobRV()
        {
            return 175m;
        }

        public decimal getBeitragssatzAGMinijobKV()
        {
            return 0.13m;
        }

        public decimal getBeitragssatzPV()
        {
            // The care rate is 3.05 %, up from 2.55 % in the 2018 set.
            return 0.0305m;
        }
        public decimal getBeitragssatzGKV()
        {
            return 0.146m;
        }

        public decimal getBeitragssatzGKV_AN()
        {
            return 0.073m;
        }

        public decimal getBeitragssatzGKV_AG()
        {
            return 0.073m;
        }

        public decimal getGeringverdienergrenze()
        {
            return 325;
        }

        public decimal getAnteilGKVBasistarif()
        {
            return 0.96m;
        }

        public decimal getBeitragssatzPVZusatzkinderlos()
        {
            return 0.0025m;
        }

        public decimal getBeitragssatzGKVErmaessigt()
        {
            return 0.14m;
        }
        public decimal getBeitragssatzGKVErmaessigt_AN()
        {
            return 0.07m;
        }

        public decimal getBeitragssatzGKVErmaessigt_AG()
        {
            return 0.07m;
        }

        /// <summary>
        /// Half of the reference value, rounded to 2 places. Example: 3115 / 60 * 30 = 1557.50.
        /// </summary>
        public decimal getMBG_GKVExistenzgruender()
        {
            // Dividing before multiplying gives a repeating quotient (3115 / 60 = 51.9166...), so
            // the rounding to 2 places is what yields a cent amount. Nothing is cached: each call
            // reads getBezugsgroesse_GKVPV_West again.
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 60.0m * 30.0m, 2);
        }

        /// <summary>
        /// A third of the reference value. Example: 3115 / 90 * 30 = 1038.33 after rounding to 2
        /// places.
        /// </summary>
        public decimal getMBG_GKVSelbstaendig()
        {
            // Dividing by 90 and then multiplying by 30 amounts to dividing by 3; the result is
            // 3115 / 3 = 1038.333..., which becomes 1038.33.
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 90.0m * 30.0m, 2);
        }

        /// <summary>
        /// Uses the same formula as getMBG_GKVSelbstaendig, so both return 1038.33 for this set.
        /// </summary>
        public decimal getMBG_GKVAllgemein()
        {
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 90.0m * 30.0m, 2);
        }

        public decimal getZusatzBeitragGKV()
        {
            // The additional contribution is 0.9 % here, after 1.0 % in the 2018 set.
            return 0.009m;
        }

        public decimal getGleitzonenfaktor()
        {
            return 0.7566m;
        }

        public decimal getUmlageU3()
        {
            return 0.0006m;
        }

        public decimal getBBGGRVKnappschaft_West()
        {
            // The Knappschaft ceilings rise to 8200 in the West and 7600 in the East.
            return 8200;
        }

        public decimal getBBGGRVKnappschaft_Ost()
        {
            return 7600;
        }

        public decimal getBeitragssatzKnappschaftRV()
        {
            return 0.247m;
        }

        public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert()
        {
            return 2968;
        }

    }
    /// <summary>
    /// Stored figures with base year 2020. This is also the set returned for every later year.
    /// </summary>
    public class KernparameterSV2020 : IKernparameterSV
    {
        public int getBasisJahr()
        {
            return 2020;
        }

        public int getBasisMonat()
        {
            return 1;
        }

        public decimal getMinijobgrenze()
        {
            return 450m;
        }

        public decimal getMidijobgrenze()
        {
            return 1300m;
        }

        public decimal getBBGGKV()
        {
            // The health ceiling is 4687.5, another half-euro amount; 4687.5 * 12 = 56250.
            return 4687.5m;
        }

        public decimal getBBGGRV_West()
        {
            return 6900m;
        }

        public decimal getBBGGRV_Ost()
        {
            return 6450m;
        }

        public decimal getBezugsgroesse_AVRV_West()
        {
            return 3185m;
        }

        public decimal getBezugsgroesse_AVRV_Ost()
        {
            return 3010m;
        }

        public decimal getBezugsgroesse_GKVPV_West()
        {
            return 3185m;
        }

        public decimal getBezugsgroesse_GKVPV_Ost()
        {
            return 3185m;
        }

        public decimal getSteigerungBezugsgroesse_GKVPV_West()
        {
            return 840;
        }

        public decimal getSteigerungBezugsgroesse_GKVPV_Ost()
        {
            return 840;
        }

        public decimal getBeitragssatzAV()
        {
            // The unemployment rate is 2.4 %, down from 2.5 % in the 2019 set.
            return 0.024m;
        }

        public decimal getBeitragssatzRV()
        {
            return 0.186m;
        }

        public decimal getBeitragssatzAGMinijobRV()
        {
            return 0.15m;
        }

        public decimal getMBGMinijobRV()
        {
            return 175m;
        }

        public decimal getBeitragssatzAGMinijobKV()
        {
            return 0.13m;
        }

        public decimal getBeitragssatzPV()
        {
            return 0.0305m;
        }
        public decimal getBeitragssatzGKV()
        {
            return 0.146m;
        }

        public decimal getBeitragssatzGKV_AN()
        {
            return 0.073m;
        }

        public decimal getBeitragssatzGKV_AG()
        {
            return 0.073m;
        }

        public decimal getGeringverdienergrenze()
        {
            return 325;
        }

        public decimal getAnteilGKVBasistarif()
        {
            return 0.96m;
        }

        public decimal getBeitragssatzPVZusatzkinderlos()
        {
            return 0.0025m;
        }

        public decimal getBeitragssatzGKVErmaessigt()
        {
            return 0.14m;
        }
        public decimal getBeitragssatzGKVErmaessigt_AN()
        {
            return 0.07m;
        }

        public decimal getBeitragssatzGKVErmaessigt_AG()
        {
            return 0.07m;
        }

        /// <summary>
        /// Example: 3185 / 60 * 30 = 1592.50.
        /// </summary>
        public decimal getMBG_GKVExistenzgruender()
        {
            // A reference value of 3185 instead of 3115 raises this base by (3185 - 3115) / 2 =
            // 35, from 1557.50 to 1592.50.
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 60.0m * 30.0m, 2);
        }

        /// <summary>
        /// Example: 3185 / 90 * 30 = 1061.67 after rounding to 2 places.
        /// </summary>
        public decimal getMBG_GKVSelbstaendig()
        {
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 90.0m * 30.0m, 2);
        }

        public decimal getMBG_GKVAllgemein()
        {
            // This uses the same formula as getMBG_GKVSelbstaendig, so both return 1061.67 for
            // this set.
            return MathUtilsJN.round(this.getBezugsgroesse_GKVPV_West() / 90.0m * 30.0m, 2);
        }

        public decimal getZusatzBeitragGKV()
        {
            // 0.0110m compares equal to 0.011, i.e. 1.1 %.
            return 0.0110m;
        }

        public decimal getGleitzonenfaktor()
        {
            // This is the same factor as in the 2018 set, 0.7547.
            return 0.7547m;
        }

        public decimal getUmlageU3()
        {
            return 0.0006m;
        }

        public decimal getBBGGRVKnappschaft_West()
        {
            return 8450;
        }

        public decimal getBBGGRVKnappschaft_Ost()
        {
            return 7900;
        }

        public decimal getBeitragssatzKnappschaftRV()
        {
            return 0.247m;
        }

        public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert()
        {
            // The value is unchanged from the 2019 set, 2968.
            return 2968;
        }

    }
}
