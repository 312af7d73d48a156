/*
 * Computes 2016 unemployment insurance (AV) contributions by Versicherungsstatus. FREI yields all
 * zeros, and FREIWILLIG charges the AV rate on the Bezugsgröße. PFLICHT sets the brutto bases and
 * runs the case split in berechnePflichtversichert, which leaves the arithmetic to the base class.
 * validateInput throws on negative SVBrutto and never returns false.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2016
{
    /// <summary>
    /// AV-Berechnungsklasse
    /// </summary>
    public class CalculatorAV : BaseCalculatorAVRV2016<IInputAV>
    {
        /// <summary>
        /// AV-Berechnungsklasse Für Rech 2016
        /// </summary>
        /// <param name="input"></param>
        /// <param name="output"></param>
        public CalculatorAV(IInputAV input, IOutputSV output)
            : base(input, output)
        {
        }

        /// <summary>
        /// berechnet die Beitragssätze
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                VersicherungsstatusAVRV versicherungsstatus = input.getVersicherungsstatus();
                // A status matched by none of the cases leaves output untouched.
                switch (versicherungsstatus)
                {
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        //Freiwillig Versicherte zahlen immer nur AN Seite
                        decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzAV());
                        // This ignores SVBrutto entirely; e.g. Bezugsgröße 3000 at rate 0.03 gives
                        // 90.00 for the AN.
                        output.setBeitragAN(beitrag);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(beitrag);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0);
                        break;
                    case VersicherungsstatusAVRV.PFLICHT:
                        if (input.getSVBrutto() == 0) //Wenn 0€ SV-Brutto -> kein Beitrag
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else
                        {
                            //Azubis
                            if (input.isIstAzubi())
                            {
                                // Azubis get SVBrutto as AN base, others the Gleitzone amount.
                                // berechneDefault and the upper Azubi branch overwrite both bases
                                // again.
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else
                            {
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }
                            output.setBruttoAG(input.getSVBrutto());
                            berechnePflichtversichert();
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// berechnet den Pflichtversicherten
        /// </summary>
        private void berechnePflichtversichert()
        {
            //Azubi
            if (input.isIstAzubi())
            {
                // Azubis skip the Minijob check; berechneAzubi applies its own
                // Geringverdienergrenze instead.
                berechneAzubi(kernparameter.getBeitragssatzAV());
                return;
            }

            // Up to and including the Minijobgrenze no AV is due. Up to the Midijobgrenze the
            // Gleitzone rules apply, and above it the default split.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragAN(0);
                output.setBeitragAG(0);
                output.setBeitragGesamt(0);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(0);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                berechneGleitzone(kernparameter.getBeitragssatzAV());
            }
            else
            {
                berechneDefault(kernparameter.getBeitragssatzAV());
            }
        }

        /// <summary>
        /// Validiert die Eingaben
        /// </summary>
        /// <returns>wenn Eingaben i.O.</returns>
        /// <exception cref="System.Exception">SVBrutto &lt; 0</exception> 
        private bool validateInput()
        {
            // Zero is let through here and handled in calculate.
            if (input.getSVBrutto() < 0)
            {
                throw new System.Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
