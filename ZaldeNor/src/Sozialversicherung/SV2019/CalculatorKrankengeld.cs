/*
 * Computes monthly gross and net Krankengeld from parameters that KernparameterSV loads for 2019
 * in the constructor. For a non-private person with a Krankengeld claim, the daily amount is the
 * lower of 70% of capped gross pay per day and 90% of net pay per day, and net deducts the PV,
 * half RV and half AV shares. Both daily values are multiplied by 30, and everyone else gets zero
 * for both.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class CalculatorKrankengeld
    {
        private readonly IInputKrankengeld input;
        private readonly IOutputKrankengeld output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorKrankengeld(IInputKrankengeld input1, IOutputKrankengeld output1) {
            input = input1;
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2019);
        }

        public void calculate() {
            if (validateInput()) {
                decimal krankengeldNetto = 0;
                decimal krankengeldBrutto = 0;

                if (!input.isIstPrivat() && input.isIstAnspruchKrankengeld()) {
                    decimal tagesbeitragsbemessungsgrundlage;

                    // The ceiling comes from kernparameter here, not from input. Example: an
                    // SVBrutto of 3000 below the ceiling gives 100 per day.
                    if (kernparameter.getBBGGKV() > input.getSVBrutto())
                        tagesbeitragsbemessungsgrundlage = MathUtilsJN.roundDefault(input.getSVBrutto() / 30);
                    else
                        tagesbeitragsbemessungsgrundlage = MathUtilsJN.roundDefault(kernparameter.getBBGGKV() / 30);

                    decimal tagesbeitragsbemessungsgrundlageNetto = MathUtilsJN.roundDefault(input.getNettogehalt() / 30);

                    decimal regelentgeltBrutto = MathUtilsJN.roundDefault(tagesbeitragsbemessungsgrundlage * (decimal)0.70);
                    decimal regelentgeltNetto = MathUtilsJN.roundDefault(tagesbeitragsbemessungsgrundlageNetto * (decimal)0.90);

                    // Example: a gross day of 100 gives 70 and a net day of 80 gives 72, so the
                    // daily gross Krankengeld is 70.
                    krankengeldBrutto = Math.Min(regelentgeltBrutto, regelentgeltNetto);

                    // The PV share depends on the Bundesland through SV_Tools, and the childless
                    // surcharge is added only when isPflegezuschlag holds.
                    decimal bruttoKrankengeldSekÄndVG = MathUtilsJN.roundDefault(krankengeldBrutto * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                    if (input.isPflegezuschlag()) {
                        bruttoKrankengeldSekÄndVG += MathUtilsJN.roundDefault(krankengeldBrutto * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }
                    decimal bruttoKrankengeldSekÄndVA = MathUtilsJN.roundDefault(krankengeldBrutto * (kernparameter.getBeitragssatzRV() / 2));
                    decimal bruttoKrankengeldSekÄndVB = MathUtilsJN.roundDefault(krankengeldBrutto * (kernparameter.getBeitragssatzAV() / 2));

                    krankengeldNetto = krankengeldBrutto - bruttoKrankengeldSekÄndVG - bruttoKrankengeldSekÄndVA - bruttoKrankengeldSekÄndVB;

                }
                // A month counts as 30 days, matching the divisions by 30 above.
                output.setBruttoKrankengeld(krankengeldBrutto * 30);
                output.setNettoKrankengeld(krankengeldNetto * 30);
            }
        }

        private bool validateInput() {
            return true;
        }
    }
}
