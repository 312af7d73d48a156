/*
 * Derives the AN and AG contribution bases from one gross amount (SVBrutto) and writes them to the
 * output, using parameters fetched for 2016 when the object is built. calculate() first stores the
 * raw gross. It then either caps both bases at the input's BBGGRV and returns, or sets the AG base
 * to the full gross and the AN base to the full gross (isIstAzubi) or to
 * SV_Tools.getGleitzonenEntgelt.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.SV2016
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
            kernparameter = KernparameterSV.getKernparameter(2016);
        }

        public void calculate()
        {
            if (validateInput())
            {
                output.setSVBruttoInitial(input.getSVBrutto());
                // A gross equal to BBGGRV fails this strict test and is handled uncapped.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    output.setSVBruttoAN(input.getBBGGRV());
                    output.setSVBruttoAG(input.getBBGGRV());
                    return;
                }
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

        private bool validateInput()
        {
            // Any negative gross throws here, so calculate() never sees false.
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }

    }
}
