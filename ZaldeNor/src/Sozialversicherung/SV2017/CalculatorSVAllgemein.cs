/*
 * Derives the 2017 SV brutto bases without computing any contribution: the original SVBrutto, an
 * AN base and an AG base. Above the RV Beitragsbemessungsgrenze both bases are capped at it.
 * Otherwise the AG base is SVBrutto, and the AN base is the SV_Tools Gleitzone amount, or SVBrutto
 * unchanged for Azubis.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    public class CalculatorSVAllgemein
    {
        private readonly IInputSVAllgemein input;
        private readonly IOutputSVAllgemein output;
        protected readonly IKernparameterSV kernparameter;

        public CalculatorSVAllgemein(IInputSVAllgemein input1, IOutputSVAllgemein output1)
        {
            this.input = input1;
            this.output = output1;
            this.kernparameter = KernparameterSV.getKernparameter(2017);
        }

        /// <summary>
        /// berechnet die Brutto-Entgelt-Werte für Sozialversicherungsrechte
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                output.setSVBruttoInitial(input.getSVBrutto());

                // Only the RV limit is used for the cap, and the early return skips the
                // Azubi/Gleitzone step.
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
                    // Inside the Gleitzone this AN base is lower than SVBrutto; outside it the two
                    // are equal.
                    output.setSVBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                }

                output.setSVBruttoAG(input.getSVBrutto());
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
