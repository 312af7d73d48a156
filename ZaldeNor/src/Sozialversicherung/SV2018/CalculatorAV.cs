/*
 * Computes AV contributions for one case, switching on the Versicherungsstatus. FREI yields all
 * zeros. FREIWILLIG charges the AN the full AV rate on BezugsgroesseAVRV, with nothing on the AG
 * side. PFLICHT with zero SVBrutto also yields zeros. Otherwise it sets the brutto outputs and
 * delegates to the base class procedures by Azubi status and wage band. Status values not matched
 * by the switch leave the output untouched.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;


namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class CalculatorAV : BaseCalculatorAVRV2018<IInputAV>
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
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        decimal beitragAN = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzAV());
                        output.setBeitragAN(beitragAN);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(beitragAN);
                        output.setBeitragssatzAN(kernparameter.getBeitragssatzAV());
                        output.setBeitragssatzAG(0);
                        break;
                    case VersicherungsstatusAVRV.PFLICHT:
                        // Returning here keeps a zero SVBrutto away from the divisions by SVBrutto
                        // in berechneGleitzone.
                        if (input.getSVBrutto() == 0)
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                            return;
                        }
                        if (input.isIstAzubi())
                        {
                            output.setBruttoAN(input.getSVBrutto());
                        }
                        else
                        {
                            // This is a provisional value: berechneDefault overwrites both brutto
                            // outputs, while the Minijob and Gleitzone paths keep these.
                            output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                        }
                        output.setBruttoAG(input.getSVBrutto());
                        berechnePflichtversichert();
                        break;
                }
            }
        }

        /// <summary>
        /// The Azubi check comes first, so an Azubi never takes the Minijob or Gleitzone path.
        /// Wages at or below the Minijobgrenze owe nothing on either side.
        /// </summary>
        private void berechnePflichtversichert()
        {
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
                return;
            }
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                berechneGleitzone(kernparameter.getBeitragssatzAV());
                return;
            }
            berechneDefault(kernparameter.getBeitragssatzAV());
            return;
        }

        /// <summary>
        /// Either throws or returns true, so the guard in calculate never skips the calculation
        /// without an exception.
        /// </summary>
        private Boolean validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            return true;
        }
    }
}
