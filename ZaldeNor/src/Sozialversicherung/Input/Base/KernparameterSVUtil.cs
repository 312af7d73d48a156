/*
 * Projects social-insurance contribution ceilings and reference amounts for one year. It takes the
 * base values from the parameter set chosen for that year and adds a yearly increase times the
 * number of years since that set's base year. The constructor fixes the year, the parameter set
 * and the factor, so every getter on an instance works from the same inputs. Increases for the
 * reference amounts are derived from the ceiling increases, except for KV/PV from 2019 on, which
 * use the passed GKV increase directly. East or West is chosen per call through
 * CommonUtils.isNeuesBundesland.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.Input.Base
{
	public class KernparameterSVUtil
	{
		private decimal steigerungBBGGRVWest;
		private decimal steigerungBBGGRVOst;
		private decimal steigerungBezugsgroesseGKVWest;
		private IKernparameterSV kernparameter;
		private int jahr;
		private int steigerungsFaktor;

		public KernparameterSVUtil(int jahr1, decimal steigerungBBGGRVWest1, decimal steigerungBBGGRVOst1, decimal steigerungBezugsgroesseGKVWest1)
		{
			this.jahr = jahr1;
			this.kernparameter = KernparameterSV.getKernparameter(this.jahr);
			// Number of years to project past the base year, e.g. year 2021 with base year 2019
			// gives 2. It is zero for the base year itself and negative for an earlier year, which
			// subtracts increases.
			this.steigerungsFaktor = this.jahr - this.kernparameter.getBasisJahr();
			this.steigerungBBGGRVWest = steigerungBBGGRVWest1;
			this.steigerungBBGGRVOst = steigerungBBGGRVOst1;
			this.steigerungBezugsgroesseGKVWest = steigerungBezugsgroesseGKVWest1;
		}

		public decimal getFreibetrag363()
		{
			// Always 4% of the projected West ceiling, whatever the state, e.g. 84,000 gives
			// 3,360.
			return this.getBBGGRV_West() * 0.04m;
		}

		public decimal getBBGGRV(Bundesland? bundesland)
        {
			if (CommonUtils.isNeuesBundesland(bundesland))
            {
				return MathUtilsJN.roundDefault(this.kernparameter.getBBGGRV_Ost() + (this.steigerungBBGGRVOst * this.steigerungsFaktor));
            }
            else
            {
				return MathUtilsJN.roundDefault(this.kernparameter.getBBGGRV_West() + (this.steigerungBBGGRVWest * this.steigerungsFaktor));

			}
		}

		public decimal getBBGGKV()
		{
			return MathUtilsJN.roundDefault(this.kernparameter.getBBGGKV() + (this.getSteigerungBBGGKV() * this.steigerungsFaktor));
		}

		public decimal getBezugsgroesseAVRV(Bundesland? bundesland)
		{

			if (CommonUtils.isNeuesBundesland(bundesland))
			{
				return MathUtilsJN.roundDefault(this.kernparameter.getBezugsgroesse_AVRV_Ost() + (this.getSteigerungBezugsgroesseAVRVOst() * this.steigerungsFaktor));
			}
			else
			{
				return MathUtilsJN.roundDefault(this.kernparameter.getBezugsgroesse_AVRV_West() + (this.getSteigerungBezugsgroesseAVRVWest() * this.steigerungsFaktor));
			}
		}

		public decimal getBezugsgroesseKVPV(Bundesland? bundesland)
		{

            if (CommonUtils.isNeuesBundesland(bundesland))
            {
				// Unlike the other getters, the yearly increase is divided by 12 before it is
				// multiplied, e.g. 1,200 / 12 = 100 and factor 2 adds 200. Decimal division keeps
				// the fraction.
				return MathUtilsJN.roundDefault(this.kernparameter.getBezugsgroesse_GKVPV_Ost() + (this.getSteigerungBezugsgroesseKVPVOst() / 12) * this.steigerungsFaktor);
			}
            else
            {
                return MathUtilsJN.roundDefault(this.kernparameter.getBezugsgroesse_GKVPV_West() + (this.getSteigerungBezugsgroesseKVPVWest() / 12) * this.steigerungsFaktor);
            }
        }

        private decimal getSteigerungBezugsgroesseAVRVWest()
		{
			decimal k = this.kernparameter.getBezugsgroesse_AVRV_West();
			decimal b = this.steigerungBBGGRVWest;
			decimal bb = this.kernparameter.getBBGGRV_West();
			// Returns no increase when the base ceiling is zero, so the division below never
			// divides by it.
			if (bb == 0) return 0;
			// Scales the ceiling increase by the ratio of the reference amount to the ceiling,
			// e.g. 1,800 / (84,000 / 36,000) ≈ 771.43 before rounding.
			return MathUtilsJN.roundDefault(b / (bb / k));
		}

		private decimal getSteigerungBezugsgroesseAVRVOst()
		{
			decimal k = this.kernparameter.getBezugsgroesse_AVRV_Ost();
			decimal b = this.steigerungBBGGRVOst;
			decimal bb = this.kernparameter.getBBGGRV_Ost();
			if (bb == 0) return 0;
			return MathUtilsJN.roundDefault(b / (bb / k));
		}

		private decimal getSteigerungBezugsgroesseKVPVWest()
		{
			// seit 2019: Start der Automatik für Bezugsgröße Ost/West
			if (this.jahr >= 2019)
				return this.steigerungBezugsgroesseGKVWest;

			// Before 2019, the increase is derived from the GKV ceiling increase in the same way
			// as for AV/RV.
			decimal k = this.kernparameter.getBezugsgroesse_GKVPV_West();
			decimal b = this.getSteigerungBBGGKV();
			decimal bb = this.kernparameter.getBBGGKV();
			if (bb == 0) return 0;
			return MathUtilsJN.roundDefault(b / (bb / k));
		}

		private decimal getSteigerungBezugsgroesseKVPVOst()
		{
            // seit 2019: Start der Automatik für Bezugsgröße Ost/West
            if (this.jahr >= 2019)
                return this.steigerungBezugsgroesseGKVWest;

            // The East branch uses the East reference amount but the common GKV ceiling and its
            // increase.
            decimal k = this.kernparameter.getBezugsgroesse_GKVPV_Ost();
			decimal b = this.getSteigerungBBGGKV();
			decimal bb = this.kernparameter.getBBGGKV();
			if (bb == 0) return 0;
			return MathUtilsJN.roundDefault(b / (bb / k));
		}

		public decimal getSteigerungBBGGKV()
		{
			// The GKV ceiling increase is 75% of the West GRV increase, e.g. 1,800 gives 1,350. It
			// also feeds the pre-2019 KV/PV increases.
			return MathUtilsJN.roundDefault(this.steigerungBBGGRVWest * 0.75m);
		}

		public decimal getBeitragssatzPflegeAG(Bundesland? bundesland)
		{
			// Only 2014 uses the SV2014 rules, and every other year uses SV2015. The base PV rate
			// is passed unprojected.
			if (this.jahr == 2014)
				return ZaldeNor.Sozialversicherung.SV2014.SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), bundesland);
			else
				return ZaldeNor.Sozialversicherung.SV2015.SV_Tools.getBeitragssatzPflegeAG(this.kernparameter.getBeitragssatzPV(), bundesland);
		}

		public decimal getBBGGRVKnappschaft_West()
		{
			// The Knappschaft ceiling grows by the West GRV increase.
			return MathUtilsJN.roundDefault(this.kernparameter.getBBGGRVKnappschaft_West() + (this.steigerungBBGGRVWest * this.steigerungsFaktor));
		}

		public decimal getBBGGRV_Ost()
		{
			return MathUtilsJN.roundDefault(this.kernparameter.getBBGGRV_Ost() + (this.steigerungBBGGRVOst * this.steigerungsFaktor));
		}

		public decimal getBBGGRV_West()
		{
			return MathUtilsJN.roundDefault(this.kernparameter.getBBGGRV_West() + (this.steigerungBBGGRVWest * this.steigerungsFaktor));
		}
		
		public IKernparameterSV getKernparameter()
		{
			return this.kernparameter;
		}
		
	}
}
