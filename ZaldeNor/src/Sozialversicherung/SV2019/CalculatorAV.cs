/*
 * Computes 2019 unemployment insurance contributions on top of BaseCalculatorAVRV2019. calculate
 * first branches on the insurance status. For compulsory insurance it zeroes a zero gross, writes
 * provisional gross bases and hands over to berechnePflichtversichert, which picks the base
 * class's apprentice, transition-band or normal method.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Sozialversicherung.SV2018;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class CalculatorAV : BaseCalculatorAVRV2019<IInputAV>
    {
        public CalculatorAV(IInputAV input, IOutputSV output)
            : base(input, output)
        {
        }

        public void calculate()
        {
            if (validateInput())
            {
                // Exempt status writes all zeros. Voluntary status has the person pay the full
                // rate on BezugsgroesseAVRV and the employer nothing, e.g. 3000 times 0.025 =
                // 75.00. Any other status value returns without writing to output.
                switch (input.getVersicherungsstatus())
                {
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        return;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        decimal beitraege = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzAV());
                        output.setBeitragAN(beitraege);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(beitraege);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0.0M);
                        return;
                        case VersicherungsstatusAVRV.PFLICHT:
                        break;
                    default:
                        return;
                }
                // A zero gross writes all-zero results before any band logic; only compulsory
                // insurance reaches this point.
                if (input.getSVBrutto() == 0)

                {
                    output.setBeitragAN(0);
                    output.setBeitragAG(0);
                    output.setBeitragGesamt(0);
                    output.setBeitragssatzAN(0);
                    output.setBeitragssatzAG(0);
                    return;
                }

                // These bases are provisional. berechneDefault and the above-limit path of
                // berechneAzubi overwrite them with capped values; the other paths keep them as
                // set here.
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
            }
        }

        private void berechnePflichtversichert()
        {
            // Apprentices are checked first, so an apprentice below the mini-job limit is still
            // charged through berechneAzubi instead of being zeroed.
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzAV());
                return;
            }

            // A gross at or below the mini-job limit pays nothing, one up to the midi-job limit
            // uses the transition band, and anything higher uses the normal split.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragAN(0);
                output.setBeitragAG(0);
                output.setBeitragGesamt(0);
                output.setBeitragssatzAN(0);
                output.setBeitragssatzAG(0);
                return;
            }

            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                berechneGleitzone(kernparameter.getBeitragssatzAV());
                return;
            }

            berechneDefault(kernparameter.getBeitragssatzAV());
        }

        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
                throw new Exception("SVBrutto < 0");

            return true;
        }
    }
}
