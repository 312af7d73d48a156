/*
 * Serves as the base SV input that InputAVRVBAVGR and, through it, InputAVBAVGR build on. It holds
 * the customer, the vipa selector, the year and the gross mode, and exposes them to subclasses
 * through getters. The SV gross comes either from customer data or from a value set by the caller.
 * Each of the three limit getters builds a fresh KernparameterSVUtil from the current year and
 * three growth rates taken from the new-customer defaults of UserConfigManager. Their results
 * therefore follow setYear and the configuration at the time of the call.
 */
#region Imports


using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Common_Core.UserConfig;
using EvraRia.Util;

#endregion

namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	public class InputSVBAVGR : IInputSV
	{
		private readonly Kunde kunde;

		private readonly VIPA vipa;
		/// <summary>
		/// When true, getSVBrutto derives the gross from customer data. When false, it uses the
		/// value from setSVBrutto.
		/// </summary>
		private readonly bool useDefaultBrutto;


		/// <summary>
		/// Mutable through setYear. It feeds the derived SV gross and all three limit getters.
		/// </summary>
		private int year;
		private decimal svBrutto;

		public InputSVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto1)
		{
			kunde = kunde1;
			vipa = vipa1;
			year = year1;
			useDefaultBrutto = useDefaultBrutto1;
		}

		public VIPA getVipa() { return vipa; }

		public Kunde getKunde() { return kunde; }

		public void setYear(int value) { year = value; }

		public int getYear() { return year; }

		public void setSVBrutto(decimal brutto) { svBrutto = brutto; }

		/// <summary>
		/// In default mode a manually adjusted SV gross is returned as stored. Without that
		/// adjustment, the yearly SV gross for the current year is divided by 12, e.g. 48000
		/// becomes 4000.
		/// </summary>
		public decimal getSVBrutto()
		{
			if (useDefaultBrutto)
			{
				if (getKunde().getPerson(getVipa()).getLohndaten().isSVBruttoAnpassen())
				{
					return getKunde().getPerson(getVipa()).getLohndaten().getSVBrutto();
				}

				return ModulEinkommen.getSozialversicherungspflichtigesBrutto(
					          getKunde(),
					          getVipa(),
					          getYear(),
					          decimal.MinValue)
				       / 12;
			}
			else
			{
				// Civil servants get 0 only in this caller-supplied branch. In default mode their
				// gross comes from the customer data like anyone else's.
				if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.BEAMTER)
				{
					return 0;
				}

				// Reads 0 if setSVBrutto was never called.
				return svBrutto;
			}
		}

		public bool isIstAzubi()
		{
			return getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AZUBI;
		}

		public Bundesland? getBundesland()
		{
			return getKunde().getBundesland();
		}

		/// <summary>
		/// The same three growth rates are passed in all three getters, with the GKV West reference
		/// rate as the third. Only this getter ignores the federal state.
		/// </summary>
		public decimal getBBGGKV()
		{
			KernparameterSVUtil skernparameter = new KernparameterSVUtil(getYear(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVWest(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVOst(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBezugsgroesseGKVWest());
			return skernparameter.getBBGGKV();
		}

		public decimal getBezugsgroesseAVRV()
		{
			KernparameterSVUtil skernparameter = new KernparameterSVUtil(getYear(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVWest(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVOst(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBezugsgroesseGKVWest());
			// The federal state is nullable and is passed as is to choose the reference value.
			return skernparameter.getBezugsgroesseAVRV(getBundesland());
		}

		public decimal getBBGGRV()
		{
			KernparameterSVUtil skernparameter = new KernparameterSVUtil(getYear(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVWest(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBBGGRVOst(),
			                                                             UserConfigManager.getInstance()
			                                                                              .getVoreinstellungenNeuKunden()
			                                                                              .getAllgemeineDaten()
			                                                                              .getSteigerungBezugsgroesseGKVWest());

			// The pension ceiling depends on the federal state, which is passed the same way as
			// for the reference value.
			return skernparameter.getBBGGRV(getBundesland());
		}
	}
}
