/*
 * Computes the three levy amounts U1, U2 and U3. Each is the capped gross times that levy's rate
 * from the input, rounded with roundDefault; no core parameters are involved.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class CalculatorUmlage
    {
        private readonly IInputUmlage input;
        private readonly IOutputUmlage output;

        public CalculatorUmlage(IInputUmlage input, IOutputUmlage output)
        {
            this.input = input;
            this.output = output;
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                Decimal brutto;
                // The base is capped at the pension ceiling. For example, a gross of 9000 with a
                // ceiling of 6000 and a rate of 0.01 gives a levy of 60.
                if (this.input.getSVBrutto() > this.input.getBBGGRV())
                {
                    brutto = this.input.getBBGGRV();
                }
                else
                {
                    brutto = this.input.getSVBrutto();
                }

                this.output.setUmlage_U1(MathUtilsJN.roundDefault(brutto * this.input.getUmlagesatz_U1()));

                this.output.setUmlage_U2(MathUtilsJN.roundDefault(brutto * this.input.getUmlagesatz_U2()));

                this.output.setUmlage_U3(MathUtilsJN.roundDefault(brutto * this.input.getUmlagesatz_U3()));
            }
        }

        private bool validateInput()
        {
            // Only a negative gross is rejected, by throwing; a zero gross passes and produces
            // three zero levies.
            if (this.input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
