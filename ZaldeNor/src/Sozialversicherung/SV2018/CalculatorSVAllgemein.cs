/*
 * Derives the contribution-relevant gross amounts for employee and employer and writes them to the
 * output, together with the unadjusted gross. Above BBGGRV both sides get the cap. Otherwise an
 * apprentice's employee side keeps the gross, any other person's goes through
 * SV_Tools.getGleitzonenEntgelt, and the employer side keeps the gross.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2019;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class CalculatorSVAllgemein
    {
        private readonly IInputSVAllgemein input;
        private readonly IOutputSVAllgemein output;
        protected readonly IKernparameterSV kernparameter;


        public CalculatorSVAllgemein(IInputSVAllgemein input, IOutputSVAllgemein output)
        {
            this.input = input;
            this.output = output;
            // The parameter set is looked up for key 2018 and is used only for the
            // reduced-earnings calculation.
            this.kernparameter = KernparameterSV.getKernparameter(2018);
        }

        public void calculate()
        {
            if (validateInput())
            {
                output.setSVBruttoInitial(input.getSVBrutto());
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    output.setSVBruttoAN(input.getBBGGRV());
                    output.setSVBruttoAG(input.getBBGGRV());
                    return;
                }
                else
                {
                    // Apprentices skip the transition-band reduction, so their employee base
                    // equals the gross.
                    if (input.isIstAzubi())
                    {
                        output.setSVBruttoAN(input.getSVBrutto());
                    }
                    else
                    {
                        output.setSVBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                    }

                    output.setSVBruttoAG(input.getSVBrutto());
                }
            }
        }

        private bool validateInput()
        {
            // A negative gross throws; otherwise validation returns true, so calculate always goes
            // on.
            if (input.getSVBrutto() < 0)
                throw new Exception("SVBrutto < 0");

            return true;
        }
    }
}
