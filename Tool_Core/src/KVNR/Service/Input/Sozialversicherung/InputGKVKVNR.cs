/*
 * Derives the monthly statutory health-insurance share of a person's yearly GKV amount from the
 * KVNR data. It splits that amount by the ratio of the year's GKV general plus additional rate to
 * those two rates plus the PV rate. From the year of death on it yields zero.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Tool_Core.KVNR.Model.SzenarioDaten;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung

{
    public class InputGKVKVNR : InputGKVPVKVNR
    {
        public InputGKVKVNR(Kunde kunde1, VIPA vipa1, int year1, KVNRDaten kvnrDaten1, KVNRDaten kvnrDatenPA1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, kvnrDaten1, kvnrDatenPA1, bavBeitragUKDZ_AG)
        { }

        public override decimal getBeitragVorgegeben()
        {
            // Only years strictly before the death year count, so the death year itself already
            // returns zero.
            if (getYear() < (getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear()))
            {
                IKernparameterSV Kernparameter = KernparameterSV.getKernparameter(getYear());

                var divisor =
                    Kernparameter.getBeitragssatzGKV() + Kernparameter.getZusatzBeitragGKV()
                                                       + Kernparameter.getBeitragssatzPV();
                var dividend = Kernparameter.getBeitragssatzGKV() + Kernparameter.getZusatzBeitragGKV();

                // Example: rates 14, 1 and 5 give 15 / 20 = 0.75; a yearly 2400 becomes 200 a
                // month and 150 here.
                var BAV_GKV_bevorzugt = MathUtilsJN.round(dividend / divisor, 4);

                var retVal = MathUtilsJN.roundDefault((MathUtilsJN.roundDefault(getKVNRDaten().getBeitragGKV()/12)* (BAV_GKV_bevorzugt)));

                return retVal;
                }
            return 0m;
        }

    }
}
