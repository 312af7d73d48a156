namespace ZaldeNor.Sozialversicherung.SV2020
{
    using ZaldeNor.Sozialversicherung.Input;
    using ZaldeNor.Sozialversicherung.Output;
    using EvraRia.Util;

    /// <summary>
    /// Calculator für die Berechnung der Umlage.
    /// </summary>
    /// <since>GeRV_2.0</since>
    public class CalculatorUmlage
    {
        /// <summary>
        /// Input.
        /// </summary>
        private readonly IInputUmlage input;

        /// <summary>
        /// Output.
        /// </summary>
        private readonly IOutputUmlage output;

        /// <summary>
        /// Erstellt einen neuen <see cref="CalculatorUmlage"/>.
        /// </summary>
        /// <param name="input1">Input</param>
        /// <param name="output1">Output</param>
        public CalculatorUmlage(IInputUmlage input1, IOutputUmlage output1)
        {
            input = input1;
            output = output1;
        }

        /// <summary>
        /// Führt die Berechnung durch.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                decimal bemessungsgrundlageUmlage;
                // All three levies share one base, which is the gross capped at the BBG.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    bemessungsgrundlageUmlage = input.getBBGGRV();
                }
                else
                {
                    bemessungsgrundlageUmlage = input.getSVBrutto();
                }

                // Each levy is rounded on its own, so the sum of U1–U3 may differ by a cent from
                // rounding the combined rate.
                output.setUmlage_U1(MathUtilsJN.roundDefault(bemessungsgrundlageUmlage * input.getUmlagesatz_U1()));

                output.setUmlage_U2(MathUtilsJN.roundDefault(bemessungsgrundlageUmlage * input.getUmlagesatz_U2()));

                output.setUmlage_U3(MathUtilsJN.roundDefault(bemessungsgrundlageUmlage * input.getUmlagesatz_U3()));
            }
        }

        /// <summary>
        /// Prüft, ob alle nötigen Eingaben zur Berechnung gesetzt sind.
        /// </summary>
        /// <returns>True, wenn alle nötigen Werte im Input vorhanden sind.</returns>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0m)
            {
                //es ist logisch unmöglich, dass das Brutto negativ ist
                throw new System.Exception("SVBrutto < 0");
            }

            return true;
        }
    }
}
