/*
 * Computes the base-tariff portion of health and care premiums and the non-deductible remainder.
 * Private policies use either a given base tariff or a deductible share of the premiums. Statutory
 * ones use the health premium, reduced by a parameter share when a sick pay claim exists, plus the
 * full care premium.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;
namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class CalculatorBasisKV
    {
        private readonly IInputBasisKV input;
        private readonly IOutputBasisKV output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorBasisKV(IInputBasisKV input, IOutputBasisKV output)
        {
            this.input = input;
            this.output = output;
            this.kernparameter = KernparameterSV.getKernparameter(2019);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal basistarif;
                if (input.isIstPrivat())
                {
                    if (input.isIstBasistarifBekannt())
                    {
                        basistarif = input.getBasisTarifVorgegeben();
                    } else
                    {
                        // Without a given value, the base tariff is round(KV times share) plus
                        // care in full under PV100 or at the same share otherwise. Example: KV
                        // 400, PV 60 and share 0.8 give 320.00 + 48.00 = 368.00.
                        basistarif = MathUtilsJN.roundDefault(input.getBeitragKV() * input.getSatzAbsetzbarerBeitrag());
                        if (input.isPV100())
                        {
                            basistarif += input.getBeitragPV();
                        } else
                        {
                            basistarif += MathUtilsJN.roundDefault(input.getBeitragPV() * input.getSatzAbsetzbarerBeitrag());
                        }
                    }

                } else
                {
                    // A factor of 1 keeps the full health premium unless there is a sick pay
                    // claim.
                    decimal anspruchKrankengeld = new decimal(1);
                    if (input.isIstAnspruchKrankengeld())
                    {
                        anspruchKrankengeld = kernparameter.getAnteilGKVBasistarif();
                    }
                    basistarif = MathUtilsJN.roundDefault(input.getBeitragKV() * anspruchKrankengeld) + input.getBeitragPV();
                }

                // The subsidy is subtracted for both branches. Continuing the example with subsidy
                // 200 and total KV 450 gives 168.00, and 450 + 60 − 368 = 142.00 is not
                // deductible.
                output.setBasistarifOhneZuschuss(basistarif - input.getZuschussPKV());
                output.setBasistarifMitZuschuss(basistarif);
                output.setNichtabzugsfaehig(input.getBeitragKVGesamt() + input.getBeitragPV() - basistarif);
            }
        }
        
        private bool validateInput()
        {
            // Only a negative health premium is rejected; the other inputs are not checked.
            if (input.getBeitragKV() < 0)
                throw new Exception("BeitragKV < 0");

            return true;
        }
    }
}
