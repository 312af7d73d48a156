/*
 * Computes the three levy amounts U1, U2 and U3 as the gross, capped at BBGGRV, times each levy
 * rate, rounding each product on its own with roundDefault.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;
namespace ZaldeNor.Sozialversicherung.SV2018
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
            if (validateInput())
            {
                decimal svBrutto;
                // Example: gross 6000 with BBGGRV 5000 gives a base of 5000, so a U1 rate of 0.01
                // yields 50.00. A gross equal to the cap is used as is.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    svBrutto = input.getBBGGRV();
                }
                else
                {
                    svBrutto = input.getSVBrutto();
                }

                output.setUmlage_U1(MathUtilsJN.roundDefault(svBrutto * input.getUmlagesatz_U1()));
                output.setUmlage_U2(MathUtilsJN.roundDefault(svBrutto * input.getUmlagesatz_U2()));
                output.setUmlage_U3(MathUtilsJN.roundDefault(svBrutto * input.getUmlagesatz_U3()));
            }
        }

        private bool validateInput()
        {
            // A negative gross throws instead of producing negative levies.
            if (input.getSVBrutto() < 0)
                throw new Exception("SVBrutto < 0");

            return true;
        }
    }
}
