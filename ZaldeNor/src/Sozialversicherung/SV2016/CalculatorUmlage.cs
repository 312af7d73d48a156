/*
 * Derives the U1, U2 and U3 employer levies from the gross wage, capped at the input's pension
 * ceiling, and rounds each levy on its own. A negative gross throws in validateInput, so nothing
 * is written for it; a zero gross yields zero levies.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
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
                decimal svBeitragAnteil;
                // A gross equal to the ceiling is kept as it is; only amounts above the ceiling
                // are cut. For example, 7000 over a 6000 ceiling gives a base of 6000, and at a
                // 0.02 rate a levy of 120.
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
