/*
 * Computes how much of a person's KV and PV contributions counts as Basistarif and writes three
 * derived amounts into the output. For private cover the value is either given directly, or the KV
 * contribution scaled by the deductible rate plus PV, which is taken in full or scaled depending
 * on the PV100 flag. Otherwise the KV contribution, reduced by the 2014 parameter share when
 * Krankengeld is claimed, is added to the full PV.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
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
            this.kernparameter = KernparameterSV.getKernparameter(2014);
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
                    }else
                    {
                    basistarif = MathUtilsJN.roundDefault(input.getBeitragKV()*input.getSatzAbsetzbarerBeitrag());
                    if (input.isPV100())
                    {
                        basistarif += input.getBeitragPV();
                    }else
                    {
                        basistarif += MathUtilsJN.roundDefault(input.getBeitragPV()*input.getSatzAbsetzbarerBeitrag());
                    }
                    }
                }else
                {
                    decimal satzAngemessen = 1;
                    if (input.isIstAnspruchKrankengeld())
                    {
                        satzAngemessen = kernparameter.getAnteilGKVBasistarif();
                    }
                    basistarif = MathUtilsJN.roundDefault(input.getBeitragKV()*satzAngemessen)+input.getBeitragPV();
                }
                // Example: KV 300, rate 0.8, PV 40 with PV100 gives a Basistarif of 280; a
                // Zuschuss of 100 leaves 180; with a total KV of 300 the amount that is not
                // deductible is 300 + 40 − 280 = 60.
                output.setBasistarifOhneZuschuss(basistarif-input.getZuschussPKV());
                output.setBasistarifMitZuschuss(basistarif);
                // This uses the total KV contribution, a separate input from the KV value used in
                // the Basistarif above.
                output.setNichtabzugsfaehig(input.getBeitragKVGesamt()+input.getBeitragPV()-basistarif);
            }
        }

        /// <summary>
        /// Only a negative KV contribution is rejected; the other inputs are not checked.
        /// </summary>
        private bool validateInput()
        {
            if (input.getBeitragKV() < 0)
            {
                throw new Exception("BeitragKV < 0");
            }
            return true;
        }
    }
}
