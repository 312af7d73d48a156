/*
 * Computes the Basistarif portion of health and care contributions and derives three outputs from
 * it. In the private case, the Basistarif is either given directly or computed as the KV premium
 * times the deductible share, plus PV in full when isPV100 is set or otherwise at the same share.
 * In the statutory case, the KV contribution is taken in full, or reduced by a core-parameter
 * share when Krankengeld is claimed, and PV is then added in full.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2018
{

    public class CalculatorBasisKV
    {
        private readonly IInputBasisKV input;
        private readonly IOutputBasisKV output;
        private readonly IKernparameterSV kernparameter;


        public CalculatorBasisKV(IInputBasisKV input1, IOutputBasisKV output1)
        {
            input = input1;
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2018);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal basistarif;
                decimal satzAnteil;
                if (input.isIstPrivat())
                {
                    if (input.isIstBasistarifBekannt())
                    {
                        basistarif = input.getBasisTarifVorgegeben();
                    }
                    else
                    {
                        basistarif = MathUtilsJN.roundDefault(input.getBeitragKV() * input.getSatzAbsetzbarerBeitrag());
                        if (input.isPV100())
                        {
                            basistarif += input.getBeitragPV();
                        }
                        else
                        {
                            basistarif += MathUtilsJN.roundDefault(input.getBeitragPV() * input.getSatzAbsetzbarerBeitrag());
                        }
                    }
                }
                else
                {
                    satzAnteil = 1;
                    if (input.isIstAnspruchKrankengeld())
                    {
                        satzAnteil = kernparameter.getAnteilGKVBasistarif();
                    }
                    basistarif = MathUtilsJN.roundDefault(input.getBeitragKV() * satzAnteil) + input.getBeitragPV();
                }
                // The Zuschuss is subtracted only for the "ohne" output. Nichtabzugsfaehig is what
                // exceeds the Basistarif. Example: a KV of 400 at a share of 0.96 gives 384.00;
                // adding a PV of 60 gives 444.00; with a KV total of 450, 450 + 60 − 444 = 66.
                output.setBasistarifOhneZuschuss(basistarif - input.getZuschussPKV());
                output.setBasistarifMitZuschuss(basistarif);
                output.setNichtabzugsfaehig(input.getBeitragKVGesamt() + input.getBeitragPV() - basistarif);
            }

        }

        /// <summary>
        /// Only a negative BeitragKV is rejected; the other inputs, including a negative Zuschuss,
        /// pass through unchecked.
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
