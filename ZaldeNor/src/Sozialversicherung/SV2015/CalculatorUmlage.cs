/*
 * Computes the U1, U2 and U3 levies on a gross capped at the RV ceiling BBGGRV. Each levy is the
 * rounded product of that basis and its own rate from the input. calculate runs only after
 * validateInput, which throws for a negative gross.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2015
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
                decimal beitragBemessungsgrundlageUmlage;
                // For example, a gross of 7000 with a ceiling of 6000 gives a basis of 6000; a
                // gross at or under the ceiling is used as is.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    beitragBemessungsgrundlageUmlage = input.getBBGGRV();
                }
                else
                {
                    beitragBemessungsgrundlageUmlage = input.getSVBrutto();
                }

                output.setUmlage_U1(MathUtilsJN.roundDefault(beitragBemessungsgrundlageUmlage * input.getUmlagesatz_U1()));
                output.setUmlage_U2(MathUtilsJN.roundDefault(beitragBemessungsgrundlageUmlage * input.getUmlagesatz_U2()));
                output.setUmlage_U3(MathUtilsJN.roundDefault(beitragBemessungsgrundlageUmlage * input.getUmlagesatz_U3()));
            }
        }

        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
