/*
 * Derives a basic-tariff amount from the health and care premiums, reports it with and without the
 * private-insurance subsidy subtracted, and reports the remainder of the premiums beyond it.
 * Private and statutory cover take separate paths. The 2020 core parameters supply the statutory
 * share used when sick pay is claimed.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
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
            this.kernparameter = KernparameterSV.getKernparameter(2020);
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                Decimal abzugBasistarifOhneZuschuss;
                if (this.input.isIstPrivat())
                {
                    // A known basic-tariff value is used as given. Otherwise the health premium is
                    // scaled by the input ratio and the care premium is added, either in full
                    // (isPV100) or at the same ratio. For example, health 500, ratio 0.8 and care
                    // 50 (not full) give 400+40=440.
                    if (this.input.isIstBasistarifBekannt())
                    {
                        abzugBasistarifOhneZuschuss = this.input.getBasisTarifVorgegeben();
                    }
                    else
                    {
                        abzugBasistarifOhneZuschuss = MathUtilsJN.roundDefault(this.input.getBeitragKV() * this.input.getSatzAbsetzbarerBeitrag());
                        if (this.input.isPV100())
                        {
                            abzugBasistarifOhneZuschuss = abzugBasistarifOhneZuschuss + this.input.getBeitragPV();
                        }
                        else
                        {
                            abzugBasistarifOhneZuschuss = abzugBasistarifOhneZuschuss + MathUtilsJN.roundDefault(this.input.getBeitragPV() * this.input.getSatzAbsetzbarerBeitrag());
                        }
                    }
                }
                else
                {
                    Decimal anteilGKVBasistarif = 1;
                    // Statutory cover counts the whole health premium unless there is a sick-pay
                    // entitlement, in which case only the parameter share counts; the care premium
                    // is always added in full.
                    if (this.input.isIstAnspruchKrankengeld())
                    {
                        anteilGKVBasistarif = this.kernparameter.getAnteilGKVBasistarif();
                    }
                    abzugBasistarifOhneZuschuss = MathUtilsJN.roundDefault(this.input.getBeitragKV() * anteilGKVBasistarif) + this.input.getBeitragPV();
                }
                // The subsidy is subtracted only in setBasistarifOhneZuschuss. The remainder is
                // the total health premium plus care minus the computed amount; for example,
                // 500+50-440 gives 110.
                this.output.setBasistarifOhneZuschuss(abzugBasistarifOhneZuschuss - this.input.getZuschussPKV());
                this.output.setBasistarifMitZuschuss(abzugBasistarifOhneZuschuss);

                this.output.setNichtabzugsfaehig(this.input.getBeitragKVGesamt() + this.input.getBeitragPV() - abzugBasistarifOhneZuschuss);
            }
        }

        private bool validateInput()
        {
            if (this.input.getBeitragKV() < 0)
            {
                throw new Exception("BeitragKV < 0");
            }

            return true;
        }
    }
}
