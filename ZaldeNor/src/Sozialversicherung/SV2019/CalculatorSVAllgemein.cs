/*
 * Splits the social-insurance gross into an employee (AN) and an employer (AG) assessment base. It
 * uses the 2019 core parameters, which the constructor loads once. calculate validates the input,
 * records the uncapped gross, and then writes both bases to the output.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

namespace ZaldeNor.Sozialversicherung.SV2019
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
            this.kernparameter = KernparameterSV.getKernparameter(2019);
        }

        public void calculate()
        {
            // validateInput never returns false: it either returns true or throws on a negative
            // gross.
            if (this.validateInput())
            {
                this.output.setSVBruttoInitial(this.input.getSVBrutto());

                // Above the pension ceiling both sides are capped at it, and no transition-zone
                // reduction applies.
                if (this.input.getSVBrutto() > input.getBBGGRV())
                {
                    this.output.setSVBruttoAN(this.input.getBBGGRV());
                    this.output.setSVBruttoAG(this.input.getBBGGRV());
                }
                else
                {
                    if (input.isIstAzubi())
                    {
                        this.output.setSVBruttoAN(this.input.getSVBrutto());
                    }
                    else
                    {
                        // getGleitzonenEntgelt returns the gross unchanged outside the transition
                        // zone, so regular earners still get the full gross as their employee
                        // base.
                        this.output.setSVBruttoAN(SV_Tools.getGleitzonenEntgelt(this.input,this.kernparameter));
                    }

                    this.output.setSVBruttoAG(this.input.getSVBrutto());
                }
            }
        }

        private bool validateInput()
        {
            if (this.input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }

    }
}
