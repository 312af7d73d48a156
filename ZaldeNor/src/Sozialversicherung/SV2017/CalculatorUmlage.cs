/*
 * Computes the U1, U2 and U3 levies from one base: SVBrutto capped at the RV
 * Beitragsbemessungsgrenze. The base is multiplied by each input rate and each levy is rounded
 * separately. Only a negative SVBrutto is rejected, by exception.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    public class CalculatorUmlage
    {
        private readonly IInputUmlage input;
        private readonly IOutputUmlage output;

        public CalculatorUmlage(IInputUmlage input1, IOutputUmlage output1)
        {
            this.input = input1;
            this.output = output1;
        }

        /// <summary>
        /// berechnet die Beiträge
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                decimal entgelt;

                // Example: SVBrutto 5000 with a limit of 4000 and a U1 rate of 0.01 gives 40.00; a
                // zero rate yields 0.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    entgelt = input.getBBGGRV();
                }
                else
                {
                    entgelt = input.getSVBrutto();
                }

                //U1
                decimal beitragU1 = MathUtilsJN.roundDefault(entgelt * input.getUmlagesatz_U1());
                output.setUmlage_U1(beitragU1);

                //U2
                output.setUmlage_U2(MathUtilsJN.roundDefault(entgelt * input.getUmlagesatz_U2()));

                //U3
                output.setUmlage_U3(MathUtilsJN.roundDefault(entgelt * input.getUmlagesatz_U3()));
            }
        }

        /// <summary>
        /// validiert die Eingabe
        /// </summary>
        /// <returns></returns>
        /// <exception cref="System.Exception">SVBrutto &lt; 0</exception>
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
