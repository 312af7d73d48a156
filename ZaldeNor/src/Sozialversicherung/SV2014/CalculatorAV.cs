/*
 * Computes the 2014 AV contribution for one input according to its insurance status and writes the
 * result into the given output. PFLICHT sets the bruttos and then picks a base-class path by Azubi
 * flag and earnings band, FREI writes zeros, and FREIWILLIG charges the AN alone on the
 * Bezugsgroesse. validateInput runs first and rejects a negative SV brutto with an exception.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public class CalculatorAV : BaseCalculatorAVRV2014<IInputAV>
    {
        public CalculatorAV(IInputAV input, IOutputSV output)
            : base(input, output)
        {
        }

        public void calculate()
        {
            if (validateInput())
            {
                // A status not listed in the switch leaves the output untouched.
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusAVRV.PFLICHT:
                        // A zero brutto returns zeros before the bruttos are set, so they keep
                        // whatever the output held before.
                        if (input.getSVBrutto()==0)
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                            return;
                        }
                        // These bruttos are preliminary: berechneDefault and the full-rate Azubi
                        // path overwrite them with capped values, while the Minijob and Gleitzone
                        // paths keep them.
                        if (input.isIstAzubi())
                        {
                            output.setBruttoAN(input.getSVBrutto());
                        }
                        else
                        {
                            output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                        }
                        output.setBruttoAG(input.getSVBrutto());
                        berechnePflichtversichert();
                        return;
                    // The bruttos are not set for FREI.
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;
                    // The amount is based on the Bezugsgroesse, not on the SV brutto, and the AN
                    // carries the full rate. Example: 2000 at 0.03 gives 60.00, with an AG share
                    // of 0.
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        output.setBruttoAN(input.getSVBrutto());
                        decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV()*kernparameter.getBeitragssatzAV());
                        output.setBeitragAN(beitrag);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(beitrag);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0);
                        break;
                }
            }
        }

        /// <summary>
        /// Berechnung für Pflichtversicherte.
        /// </summary>
        private void berechnePflichtversichert()
        {
            // The Azubi check comes before the bands, so Azubis never reach the Minijob or
            // Gleitzone rules.
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzAV());
                return;
            }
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
        /// Either returns true or throws; a brutto of zero passes.
        /// </summary>
        private bool validateInput()
        {
            decimal svBrutto = input.getSVBrutto();
            if (svBrutto < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
