/*
 * Calculates 2015 unemployment insurance contributions using the shared base-class state. After a
 * negative gross is rejected, the insurance status decides the path. Exempt gives zeros, voluntary
 * charges the full rate on the reference value to the employee alone, and compulsory continues;
 * any other status returns without writing. Compulsory cases with zero gross get zeros. Otherwise
 * the bases are written and berechnePflichtversichert picks the trainee, minijob, transition-zone
 * or default calculation.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;

using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    public class CalculatorAV : BaseCalculatorAVRV2015<IInputAV>
    {
        public CalculatorAV(IInputAV input, IOutputSV output) : base(input, output)
        {
        }

        public void calculate()
        {
            if (validateInput())
            {
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0m);
                        output.setBeitragAG(0m);
                        output.setBeitragGesamt(0m);
                        output.setBeitragssatzAN(0m);
                        output.setBeitragssatzAG(0m);
                        return;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        // The employee pays the whole rate, not half; a reference value of 3000 at
                        // 0.03 gives 90.
                        decimal frBeitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV()*kernparameter.getBeitragssatzAV());
                        output.setBeitragAN(frBeitrag);
                        output.setBeitragAG(0m);
                        output.setBeitragGesamt(frBeitrag);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0m);
                        return;
                    case VersicherungsstatusAVRV.PFLICHT:
                        break;
                    default:
                        return;
                }

                // A zero gross stops here, so no band routine runs and every rate stays zero,
                // including the employer rate the trainee routine would report.
                if (input.getSVBrutto() == 0m)
                {
                    output.setBeitragAN(0m);
                    output.setBeitragAG(0m);
                    output.setBeitragGesamt(0m);
                    output.setBeitragssatzAN(0m);
                    output.setBeitragssatzAG(0m);
                    return;
                }
                // Bezugsgroessen festlegen fuer Arbeitnehmer und Arbeitgeber
                if (input.isIstAzubi())
                {
                    // These bases remain only where the routine called below writes none. The
                    // minijob and transition-zone paths keep them, while the default routine and
                    // the trainee routine above the low-earner limit overwrite them with
                    // ceiling-capped values.
                    output.setBruttoAN(input.getSVBrutto());
                }
                else
                {
                    output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                }
                output.setBruttoAG(input.getSVBrutto());

                // Arbeitgeberbeitrag
                berechnePflichtversichert();
            }
        }


        /**
         * Berechnet den Arbeitnehmer- und Arbeitgeberbeitrag innerhalb der Pflichtversicherung
         */

        private void berechnePflichtversichert()
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzAV());
                return;
            }
            // Non-trainees at or below the minijob limit pay no unemployment contribution on
            // either side.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragAN(0m);
                output.setBeitragAG(0m);
                output.setBeitragGesamt(0m);
                output.setBeitragssatzAN(0m);
                output.setBeitragssatzAG(0m);
                return;
            }
            // The transition zone ends at the midijob limit inclusive; above it the default split
            // applies.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                berechneGleitzone(kernparameter.getBeitragssatzAV());
                return;
            }
            berechneDefault(kernparameter.getBeitragssatzAV());
        }

        private bool validateInput()
        {
            if (input.getSVBrutto() < 0m)
            {
                // A negative gross is rejected with an exception before any output is written.
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
