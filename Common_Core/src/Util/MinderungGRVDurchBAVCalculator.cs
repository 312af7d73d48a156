/*
 * Derives a ratio from a BAV salary conversion. A BAVService run yields the employee RV
 * contribution saved, which is divided by the total BAV contribution and then reduced by the
 * retirees' KV/PV rate and by the marginal tax rate in old age. getInputBAV writes the annual
 * conversion amount into the customer's scenario before the service runs, so every call changes
 * the Kunde.
 */
using Common_Base.Application;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Util
{
	public class MinderungGRVDurchBAVCalculator
	{
		public decimal calculateMinderungGRV(Kunde kunde, VIPA vipa, decimal bruttobeitragBAVAN, decimal beitragBAVAG)
		{
			decimal beitragANGRVErspanis = calculateBeitragANGRVErsparnis(kunde, vipa, bruttobeitragBAVAN);
			decimal bruttobeitragBAV = bruttobeitragBAVAN + beitragBAVAG;
			// Throws DivideByZeroException when the employee and employer contributions sum to
			// zero.
			decimal eigenanteilGRV = beitragANGRVErspanis / bruttobeitragBAV;
			decimal beitragssatzKVPVRentner = calculateBeitragssatzKVPVRentner(kunde, vipa);
			decimal eigenanteilGRV_KVPVfreierRentner = eigenanteilGRV * beitragssatzKVPVRentner;
			decimal eigenanteilGRVNachBAV = (eigenanteilGRV - eigenanteilGRV_KVPVfreierRentner);
			decimal steuerAufEigenanteilGRVNachBAV = eigenanteilGRVNachBAV * SteuerUtil.getGrenzsteuersatzGesamtImAlter(kunde);
			// Equals eigenanteilGRV × (1 − KV/PV rate) × (1 − tax rate); with rates as fractions,
			// 0.1 with 0.2 and 0.3 gives 0.1 × 0.8 × 0.7 = 0.056.
			return eigenanteilGRVNachBAV - steuerAufEigenanteilGRVNachBAV;
		}
		private decimal calculateBeitragANGRVErsparnis(Kunde kunde, VIPA vipa, decimal bruttobeitragBAVAN)
		{
			IInputBAV input = getInputBAV(kunde, vipa, bruttobeitragBAVAN);
			BAVService bavService = new BAVService(input, false);
			IOutputBAV output = bavService.getOutputBAV();
			return output.getOutputBAV_VorUmwandlung().getRVBeitragAN() - output.getOutputBAV_NachUmwandlung().getRVBeitragAN();
		}

		private decimal calculateBeitragssatzKVPVRentner(Kunde kunde, VIPA vipa)
		{
			// Privately insured persons get a rate of 0; otherwise the rates for the calculation
			// date's year are summed, plus the childless PV surcharge when the customer has no
			// children.
			if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PRIVAT)
				return 0.0m;
			IKernparameterSV kernparameter = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
			decimal beitragssatzKVPVRentner = kernparameter.getBeitragssatzGKV_AN() + kernparameter.getZusatzBeitragGKV() + kernparameter.getBeitragssatzPV();
			if (!kunde.isHatKinder())
				beitragssatzKVPVRentner += kernparameter.getBeitragssatzPVZusatzkinderlos();
			return beitragssatzKVPVRentner;
		}
		protected IInputBAV getInputBAV(Kunde kunde, VIPA vipa, decimal bruttobeitragBAVAN)
		{
			// Side effect: stores the monthly amount times 12 as the preset conversion in the
			// scenario's BAV data, so 100 becomes 1200.
			kunde.getSzenario().getBAVAGDaten(vipa).setEntgeltumwandlungVorgegeben(bruttobeitragBAVAN * 12.0m);
			return new InputBAV(kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum(), Beitragsvorgabe.BEITRAGSUMWANDLUNG, Rententyp.BAV, bruttobeitragBAVAN, 0m, 0m, 0m);
		}
	}
}
