/*
 * Computes this person's monthly statutory care-insurance share as the rounded monthly entered
 * KV/PV total minus the GKV share. The GKV share is worked out exactly as in InputGKV, so the two
 * parts always add back to that rounded monthly total. Everything else comes from InputGKVPV.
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
	public class InputPV : InputGKVPV
	{
		
		public InputPV(Kunde kunde1, VIPA vipa1, int year1, decimal rente, decimal bavBeitragUKDZ_AG, decimal brutto_Partner1) : base(kunde1, vipa1, year1, rente, bavBeitragUKDZ_AG, brutto_Partner1)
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
			decimal _satzGKV = MathUtilsJN.round(_gkv / _gesamt, 4);
			// This repeats InputGKV's calculation; changing one without the other breaks the sum.
			decimal _beitragGKV = MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben() / decimal.Parse("12")) * _satzGKV);
			// Example: monthly 200 minus GKV share 167.82 leaves 32.18.
			decimal _result = MathUtilsJN.roundDefault(this.getKunde().getPerson(this.getVipa()).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben() / decimal.Parse("12")) - _beitragGKV;
			
			return _result;
		}
	}
}
