namespace ZaldeNor.Sozialversicherung.SV2020
{
    using ZaldeNor.Sozialversicherung.Input;
    using ZaldeNor.Sozialversicherung.Input.Base;
    using ZaldeNor.Sozialversicherung.Output;

    /// <summary>
    /// Calculator für die Berechnung der allgemeinen SV-Daten.
    /// </summary>
    /// <since>GeRV_2.0</since>
    public class CalculatorSVAllgemein
    {
        /// <summary>
        /// Input.
        /// </summary>
        private readonly IInputSVAllgemein input;

        /// <summary>
        /// Output.
        /// </summary>
        private readonly IOutputSVAllgemein output;

        /// <summary>
        /// Gesetzliche Grenzen.
        /// </summary>
        protected readonly IKernparameterSV kernparameter;

        /// <summary>
        /// Erstellt einen neuen <see cref="CalculatorSVAllgemein"/>.
        /// </summary>
        /// <param name="input1">Input</param>
        /// <param name="output1">Output</param>
        public CalculatorSVAllgemein(IInputSVAllgemein input1, IOutputSVAllgemein output1)
        {
            input = input1;
            output = output1;
            // The core parameters are always loaded for 2020, whatever the input year.
            kernparameter = KernparameterSV.getKernparameter(2020);
        }

        /// <summary>
        /// Führt die Berechnung durch.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                // The unmodified gross is stored first so that it remains available after any
                // capping.
                output.setSVBruttoInitial(input.getSVBrutto());

                // Above the BBG both sides are capped and no Gleitzone is applied, since a capped
                // gross lies far above the Midijob limit.
                if (input.getSVBrutto() > input.getBBGGRV())
                {
                    output.setSVBruttoAN(input.getBBGGRV());
                    output.setSVBruttoAG(input.getBBGGRV());
                }
                else
                {
                    //ein vorgegebener Beitrag muss nicht auf der Gleitzone beruhen.
                    //daher brauchen wir auch keine Gleitzone für Azubis
                    if (input.isIstAzubi())
                    {
                        output.setSVBruttoAN(input.getSVBrutto());
                    }
                    else
                    {
                        // Gleitzonenentgeld
                        output.setSVBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                    }

                    // The employer gross is never reduced by the Gleitzone, only by the BBG cap
                    // above.
                    output.setSVBruttoAG(input.getSVBrutto());
                }
            }
        }

        /// <summary>
        /// Prüft, ob alle nötigen Werte im Input vorhanden sind.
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
