/*
 * Works out the notional pension insurance contributions and writes them into the output.
 * calculate branches on the AVRV status. Compulsory members with pay get their Brutto values set
 * and go through berechnePflichtversichert, which picks the trainee, employee or self-employed
 * path. Voluntary members go to berechneFreiwillig, which the self-employed path also reuses when
 * there is no standard contribution. Employees are split by pay into mini-job, Gleitzone and
 * regular calculations, and membership in a professional pension scheme finally overrides BruttoAN
 * with zero, whatever the status.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    /// <summary>
    /// (fiktive) Berechnung der Beiträge, die für die Rentenversicherung angefallen wären
    /// </summary>
    public class CalculatorRV : BaseCalculatorAVRV2019<IInputRV>
    {
        public CalculatorRV(IInputRV input, IOutputSV output) : base(input, output)
        {
        }

        /// <summary>
        /// Berechnet die Beiträge die für die Rentenversicherung angefallen wären.
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                VersicherungsstatusAVRV statusAVRV = input.getVersicherungsstatus();

                // Any other status reaches only the override at the end.
                if (statusAVRV.Equals(VersicherungsstatusAVRV.PFLICHT))
                {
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

                        // Trainees keep their full gross on the employee side, and others get the
                        // Gleitzone value. The employer side always gets SVBrutto.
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
                else if (statusAVRV.Equals(VersicherungsstatusAVRV.FREIWILLIG))
                {
                    output.setBruttoAN(input.getSVBrutto());
                    output.setBruttoAG(input.getSVBrutto());
                    berechneFreiwillig();
                }
                else if (statusAVRV.Equals(VersicherungsstatusAVRV.FREI))
                {
                    output.setBeitragAN(0);
                    output.setBeitragAG(0);
                    output.setBeitragGesamt(0);
                    output.setBeitragssatzAN(0);
                    output.setBeitragssatzAG(0);
                }

                // This runs after the status branches, so its zero overwrites any BruttoAN they
                // set, including values written in berechneFreiwillig.
                if (input.getPflichtversorgung().Equals(Pflichtversorgung.MITGLIED_IN_BERUFSSTAENDIGER_KVBER))
                {
                    output.setBruttoAN(0);
                }
            }
        }

        private void berechnePflichtversichert()
        {
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzRV());

            }
            else
            {
                if (input.isIstArbeitnehmer())
                {
                    berechneArbeitnehmer();
                }
                else
                {
                    berechneSelbstaendigPflicht();
                }
            }
        }

        private void berechneSelbstaendigPflicht()
        {
            // The standard contribution is the reference value times the full RV rate, all charged
            // to the employee. Without it, the self-employed are treated like voluntary members,
            // based on SVBrutto.
            decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzRV());
            if (input.isIstRegelbeitrag())
            {
                output.setBeitragAN(beitrag);
                output.setBeitragAG(0);
                output.setBeitragGesamt(beitrag);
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
            decimal beitrag;
            if (input.isIstBeitragsvorgabe())
            {
                beitrag = input.getBeitragVorgegeben();
            }
            else
            {
                // SVBrutto is clamped between the mini-job limit and BBGGRV, and BruttoAN is
                // rewritten to the clamped base. Example with limit 500, BBG 6000 and rate 0.2:
                // SVBrutto 300 gives 100, 7000 gives 1200, and 2000 gives 400.
                if (input.getSVBrutto() < kernparameter.getMinijobgrenze())
                {
                    output.setBruttoAN(kernparameter.getMinijobgrenze());
                    beitrag = MathUtilsJN.roundDefault(kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
                }
                else if (input.getSVBrutto() > input.getBBGGRV())
                {
                    output.setBruttoAN(input.getBBGGRV());
                    beitrag = MathUtilsJN.roundDefault(input.getBBGGRV() * kernparameter.getBeitragssatzRV());
                }
                else
                {
                    beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzRV());
                }
            }

            // The whole contribution is on the employee side. The employee rate is reported as the
            // full rate even when a preset contribution was used.
            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
            output.setBeitragssatzAG(0);
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }

        private void berechneArbeitnehmer()
        {
            // For a mini-job the employer pays its flat rate on the actual pay, unrounded. The
            // employee pays only when isIstAufstockung is set.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {

                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());
                decimal beitragAG = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(beitragAG);
                decimal beitragssatzAN;
                decimal beitragAN;
                if (input.isIstAufstockung())
                {
                    // Below the minimum base the employee pays the full rate on that base minus
                    // the employer share, and the rate is derived back from the pay. calculate
                    // handles zero pay first, so the divisor is not zero. Example: base 200, rate
                    // 0.2, pay 100 and employer rate 0.15 give 40 minus 15, so 25 and a rate of
                    // 0.25.
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV())
                    {
                        decimal beitragAnTheoretisch = MathUtilsJN.round(kernparameter.getMBGMinijobRV() * kernparameter.getBeitragssatzRV(), 2);
                        beitragAN = beitragAnTheoretisch - beitragAG;
                        beitragssatzAN = beitragAN / input.getSVBrutto();
                    }
                    else
                    {
                        // At or above the minimum base the employee pays the difference between
                        // the full rate and the employer rate.
                        beitragssatzAN = kernparameter.getBeitragssatzRV() - kernparameter.getBeitragssatzAGMinijobRV();
                        beitragAN = MathUtilsJN.round(input.getSVBrutto() * beitragssatzAN, 2);
                    }
                }
                else
                {
                    beitragssatzAN = 0;
                    beitragAN = 0;
                }

                output.setBeitragssatzAN(beitragssatzAN);
                output.setBeitragAN(beitragAN);
                output.setBeitragGesamt(beitragAG + beitragAN);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                // Pay above the mini-job limit up to the Midijob limit goes to the Gleitzone
                // calculation, and higher pay goes to the regular one.
                berechneGleitzone(kernparameter.getBeitragssatzRV());
            }
            else
            {
                berechneDefault(kernparameter.getBeitragssatzRV());
            }
        }

        /// <summary>
        /// Prüft, ob die Eingabewerte plausibel sind. Kann Exceptions werfen, wenn nicht.
        /// </summary>
        /// <returns></returns>
        /// <exception cref="Exception"></exception>
        private bool validateInput()
        {
            // Unlike the PV check, a negative preset contribution is also rejected, even when no
            // preset is used. The method never returns false.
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
