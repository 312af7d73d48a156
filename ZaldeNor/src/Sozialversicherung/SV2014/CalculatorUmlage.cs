/*
 * Computes the employer levies U1, U2 and U3 from the gross wage, capped at the pension ceiling
 * carried by the input. A negative gross throws before anything is written. Otherwise each levy is
 * the capped base times its own rate, rounded separately.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public class CalculatorUmlage
    {
        private readonly IInputUmlage input;
        private readonly IOutputUmlage output;

        public CalculatorUmlage(IInputUmlage input1, IOutputUmlage output1)
        {
            input = input1;
            output = output1;
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal svBeitragAnteil = 0m;
                // The cap uses the ceiling passed in with the input, not a year parameter; a gross
                // of 8000 with a ceiling of 6000 gives a base of 6000.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    svBeitragAnteil = input.getBBGGRV();
                }
                else
                {
                    svBeitragAnteil = input.getSVBrutto();
                }

                output.setUmlage_U1(MathUtilsJN.roundDefault(svBeitragAnteil * input.getUmlagesatz_U1()));

                output.setUmlage_U2(MathUtilsJN.roundDefault(svBeitragAnteil * input.getUmlagesatz_U2()));

                output.setUmlage_U3(MathUtilsJN.roundDefault(svBeitragAnteil * input.getUmlagesatz_U3()));
            }
        }

        private bool validateInput()
        {
            if (input.getSVBrutto() < 0m)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
