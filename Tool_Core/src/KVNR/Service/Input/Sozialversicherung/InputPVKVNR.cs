/*
 * Yields the monthly care-insurance share of the person's yearly GKV amount. It splits the rates
 * the same way as the GKV counterpart that computes the health share, then returns the rounded
 * monthly amount minus that share, so both shares add up to the monthly amount exactly.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using EvraRia.Util;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung

{
    public class InputPVKVNR : InputGKVPVKVNR
    {
        public InputPVKVNR(Kunde kunde1, VIPA vipa1, int year1, KVNRDaten kvnrDaten1, KVNRDaten kvnrDatenPA1, decimal bavBeitragUKDZ_AG) : base(
            kunde1, vipa1, year1, kvnrDaten1, kvnrDatenPA1, bavBeitragUKDZ_AG)
        { }
        
        public override decimal getBeitragVorgegeben()
        {
            // Zero from the death year on, matching the health share.
            if (getYear() < (getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear()))
            {
                IKernparameterSV Kernparameter = KernparameterSV.getKernparameter(getYear());

                var divisor =
                    Kernparameter.getBeitragssatzGKV() + Kernparameter.getZusatzBeitragGKV()
                                                       + Kernparameter.getBeitragssatzPV();
                var dividend = Kernparameter.getBeitragssatzGKV() + Kernparameter.getZusatzBeitragGKV();

                var BAV_GKV_bevorzugt = MathUtilsJN.round(dividend/divisor, 4);

                var retVal = MathUtilsJN.roundDefault((MathUtilsJN.roundDefault(getKVNRDaten().getBeitragGKV()/12)* (BAV_GKV_bevorzugt)));

                // Rates 14, 1 and 5 give 0.75; a yearly 2400 gives 200 a month, a health share of
                // 150 and 50 here.
                return MathUtilsJN.roundDefault((getKVNRDaten().getBeitragGKV() / 12)) - retVal;
            }
            return 0m;
        }

    }
}
