/*
 * Derives this person's monthly statutory health-insurance share from the combined KV/PV
 * contribution they entered. The amount is split by the ratio of the GKV rates (general plus
 * additional) to all rates including PV, taken from KernparameterSV for the year. Everything else
 * comes from InputGKVPV.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputGKV : InputGKVPV
	{
		
		public InputGKV(Kunde kunde1, VIPA vipa1, int year1, decimal rente, decimal bavBeitragUKDZ_AG, decimal brutto_Partner1) : base(kunde1, vipa1, year1, rente, bavBeitragUKDZ_AG, brutto_Partner1)
		{
		}
		
		
		public override decimal getBeitragVorgegeben()
		{
			// From the year of death onward the contribution is 0.
			if (this.getYear() >= this.getKunde().getGrunddatenOutputs().getTodesDatum(this.getVipa()).getYear())
			{
				return 0;
			}
			
			IKernparameterSV _parameters = KernparameterSV.getKernparameter(this.getYear());
			decimal _gesamt = _parameters.getBeitragssatzGKV() + _parameters.getZusatzBeitragGKV() + _parameters.getBeitragssatzPV();
			decimal _gkv = _parameters.getBeitragssatzGKV() + _parameters.getZusatzBeitragGKV();
			// Ratio rounded to 4 places; with example rates 14.6 + 1.3 and PV 3.05, 15.9 / 18.95 =
			// 0.83905… gives 0.8391.
			decimal _satzGKV = MathUtilsJN.round(_gkv / _gesamt, 4);
			// The annual entry is made monthly and rounded before the ratio is applied, then
			// rounded again, e.g. 2400 / 12 = 200, and 200 × 0.8391 = 167.82.
			decimal _result = MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben() / decimal.Parse("12")) * _satzGKV);
			
			return _result;
		}
	}
}
