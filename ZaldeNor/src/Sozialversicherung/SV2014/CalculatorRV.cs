/*
 * Computes Rentenversicherung contributions; calculate dispatches by insurance status and writes
 * the results to the output object. Voluntary members, and self-employed members without the
 * Regelbeitrag, pay everything themselves at the RV rate on a gross clamped between Minijobgrenze
 * and the RV ceiling. Compulsorily insured employees go through minijob, Gleitzone or default
 * handling, the last two in the base class. A RUHEND Pflichtversorgung is checked after the status
 * switch and sets the employee gross to zero.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public class CalculatorRV : BaseCalculatorAVRV2014<IInputRV>
    {
        public CalculatorRV(IInputRV input, IOutputSV output) : base(input, output)
        {
        }

        public void calculate()
        {
            if (validateInput())
            {
                VersicherungsstatusAVRV versicherungsstatus = input.getVersicherungsstatus();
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
                        // Both gross fields start at SVBrutto; berechneFreiwillig may replace the
                        // employee gross with the clamped basis.
                        output.setBruttoAN(input.getSVBrutto());
                        output.setBruttoAG(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusAVRV.PFLICHT:
                        if (input.getSVBrutto() == 0)
                        {
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else
                        {
                            // Trainees keep their full gross on the employee side, others get the
                            // Gleitzone amount, and the employer side always uses the full gross.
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
                        break;
                }
                // This runs after every status branch, so it zeroes the employee gross even if a
                // branch set it; the contributions are left as computed.
                if (input.getPflichtversorgung() == Pflichtversorgung.RUHEND)
                {
                    output.setBruttoAN(0);
                }
            }
        }

        private void berechnePflichtversichert()
        {
            // Trainees are checked first, so a trainee who is also flagged as Arbeitnehmer goes to
            // berechneAzubi.
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzRV());
            }
            else if (input.isIstArbeitnehmer())
            {
                berechneArbeitnehmer();
            }
            else
            {
                berechneSelbstaendigPflicht();
            }
        }

        private void berechneSelbstaendigPflicht()
        {
            //berechnung Regelbeitrag
            var beitragRegelbeitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzRV());
            // With the Regelbeitrag flag, the contribution is the RV rate on BezugsgroesseAVRV,
            // paid entirely by the insured; without it, the voluntary rules apply.
            if (input.isIstRegelbeitrag())
            {
                //regelbeitrag
                output.setBeitragAN(beitragRegelbeitrag);
                output.setBeitragAG(0);
                output.setBeitragGesamt(beitragRegelbeitrag);
                output.setBeitragssatzAG(0);
                output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
            }
            else
            {
                berechneFreiwillig();
            }
        }

        private void berechneFreiwillig()
        {
            decimal beitragFreiwillig;
            // A preset contribution is used as given and leaves the employee gross unchanged.
            if (input.isIstBeitragsvorgabe())
            {
                beitragFreiwillig = input.getBeitragVorgegeben();
            }
            else
            {
                // A gross below Minijobgrenze is raised to it and a gross above BBGGRV is cut to
                // it, and the employee gross is overwritten with that basis. With limits of 400
                // and 6000, a gross of 300 is charged on 400.
                if (input.getSVBrutto() < kernparameter.getMinijobgrenze())
                {
                    output.setBruttoAN(kernparameter.getMinijobgrenze());
                    beitragFreiwillig = MathUtilsJN.roundDefault(kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
                }
                else if (input.getSVBrutto() > input.getBBGGRV())
                {
                    output.setBruttoAN(input.getBBGGRV());
                    beitragFreiwillig = MathUtilsJN.roundDefault(input.getBBGGRV() * kernparameter.getBeitragssatzRV());
                }
                else
                {
                    beitragFreiwillig = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzRV());
                }
            }
            output.setBeitragAN(beitragFreiwillig);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitragFreiwillig);
            output.setBeitragssatzAG(0);
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }

        private void berechneArbeitnehmer()
        {
            // SVBrutto is positive here because calculate handles a zero gross first. The employer
            // pays its minijob rate on the gross, unrounded.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze()) //-- Minijob
            {
                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());
                decimal beitragAG = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(beitragAG);
                decimal beitragAN;
                decimal beitragssatzAN;
                if (input.isIstAufstockung())
                {
                    // Under MBGMinijobRV, the employee pays what is missing from the full rate on
                    // that minimum. For example, a minimum of 200 at 0.2 gives 40.00; a gross of
                    // 100 at an employer rate of 0.15 gives 15, so the employee pays 25 and the
                    // reported rate is 25 / 100 = 0.25.
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV())
                    {
                        var beitrag = MathUtilsJN.round(kernparameter.getMBGMinijobRV() * kernparameter.getBeitragssatzRV(), 2);
                        var diff = beitrag - beitragAG;
                        //Aufstockungssatz
                        beitragssatzAN = diff / input.getSVBrutto();
                        beitragAN = diff;
                    }
                    else
                    {
                        // At or above the minimum, the employee rate is the full RV rate minus the
                        // employer minijob rate.
                        beitragssatzAN = kernparameter.getBeitragssatzRV() - kernparameter.getBeitragssatzAGMinijobRV();
                        beitragAN = MathUtilsJN.round(input.getSVBrutto() * beitragssatzAN, 2);
                    }
                }
                else
                {
                    // Without Aufstockung the employee pays nothing and the total is the employer
                    // part alone.
                    beitragssatzAN = 0;
                    beitragAN = 0;
                }
                output.setBeitragssatzAN(beitragssatzAN);
                output.setBeitragAN(beitragAN);
                output.setBeitragGesamt(beitragAG + beitragAN);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                berechneGleitzone(kernparameter.getBeitragssatzRV());
            }
            else
            {
                berechneDefault(kernparameter.getBeitragssatzRV());
            }
        }

        /// <summary>
        /// Throws for a negative gross or a negative preset contribution, otherwise returns true.
        /// </summary>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }
            if (input.getBeitragVorgegeben() < 0)
            {
                throw new Exception("BeitragVorgegeben < 0");
            }

            return true;
        }
    }
}
