/*
 * Computes statutory pension insurance (Rentenversicherung) contributions and writes them into the
 * inherited output object. calculate validates the gross and the preset contribution, then
 * branches on status. Exempt members get zeros. Voluntary members pay alone on a gross clamped
 * between the mini-job limit and BBGGRV. Mandatory members are routed to the trainee, employee or
 * self-employed calculation. Employees are further split into a mini-job band handled here and
 * transition-zone and regular bands handled by base routines. After the status branch, a mini-job
 * pension-option flag sets the reported employee gross to zero.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    /**
     * ==========================================
     * === BerechnungsLogik Rentenversicherung
     * ==========================================
     */
    public class CalculatorRV : BaseCalculatorAVRV2015<IInputRV>
    {
        public CalculatorRV(IInputRV input, IOutputSV output)
            : base(input, output)
        {
        }

        public void calculate()
        {
            // Validation throws on bad input, so the switch runs only with non-negative values.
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
                        output.setBruttoAN(input.getSVBrutto());
                        // Voluntary members get both gross fields set to the full gross.
                        output.setBruttoAG(input.getSVBrutto());
                        berechneFreiwillig();
                        break;

                    case VersicherungsstatusAVRV.PFLICHT:
                        // A mandatory member with zero gross is zeroed directly, which also keeps
                        // the later division by SVBrutto in berechneArbeitnehmer away from zero.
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

                // This check runs after every status branch, including exempt, and overrides only
                // the employee gross.
                Pflichtversorgung? pflichtversorgung = input.getPflichtversorgung();
                if (pflichtversorgung == Pflichtversorgung.MINI_JOB_ORV && pflichtversorgung != null)
                {
                    output.setBruttoAN(0);
                }
            }
        }

        /**
         * Berechnung wird von calculate() aufgerufen. Verschiedene Berechnungsmethoden
         * je nach Status.
         */
        private void berechnePflichtversichert()
        {
            // The trainee check comes first, so a trainee also flagged as employee takes the
            // trainee path.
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

        /**
         * Selbststaendige: Regelbeitrag aus der AVRV-Bezugsgroesse, sonst Berechnung wie
         * bei freiwilligen Mitgliedern
         */
        private void berechneSelbstaendigPflicht()
        {
            // The regular contribution is the AVRV reference value at the full rate, rounded via
            // roundDefault.
            decimal tmp = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzRV());

            if (input.isIstRegelbeitrag())
            {
                output.setBeitragAN(tmp);
                output.setBeitragAG(0);
                output.setBeitragGesamt(tmp);
                output.setBeitragssatzAG(0);
                output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
            }
            else
            {
                // Without the regular-contribution flag, self-employed members are calculated
                // exactly like voluntary members, preset contribution included.
                berechneFreiwillig();
            }
        }

        /**
         * Allgemeine Berechnungsmethode für alle freiwillige Mitglieder
         */
        private void berechneFreiwillig()
        {
            decimal data;
            if (input.isIstBeitragsvorgabe())
            {
                data = input.getBeitragVorgegeben();
            }
            else if (input.getSVBrutto() < kernparameter.getMinijobgrenze())
            {
                // Below the mini-job limit, the limit becomes the assessed base and the reported
                // gross is raised to it. Above BBGGRV, both are cut to BBGGRV.
                output.setBruttoAN(kernparameter.getMinijobgrenze());
                data = MathUtilsJN.roundDefault(kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
            }
            else if (input.getSVBrutto() > input.getBBGGRV())
            {
                output.setBruttoAN(input.getBBGGRV());
                data = MathUtilsJN.roundDefault(input.getBBGGRV() * kernparameter.getBeitragssatzRV());
            }
            else
            {
                data = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzRV());
            }

            output.setBeitragAN(data);
            output.setBeitragAG(0);
            output.setBeitragGesamt(data);
            output.setBeitragssatzAG(0);
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }

        /**
         * Beitragsberechnung für ArbeitnehmerIn
         */
        private void berechneArbeitnehmer()
        {
            // In the mini-job band, the employer pays its flat rate on the gross. That amount is
            // not rounded, unlike the employee amount.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());
                decimal bakBeitrag = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(bakBeitrag);

                decimal bAN;
                decimal bAN2;
                if (input.isIstAufstockung())
                {
                    // With the top-up option and a gross below the minimum base, the employee pays
                    // the full rate on the minimum base (rounded to 2 places) minus the employer
                    // amount. The reported rate is that payment divided by the gross. Example with
                    // assumed values: a base of 175 at rate 0.187 gives 32.73, and a gross of 100
                    // with an employer amount of 15 gives 17.73, a rate of 0.1773.
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV())
                    {
                        decimal tmp = MathUtilsJN.round(kernparameter.getMBGMinijobRV()
                                * kernparameter.getBeitragssatzRV(), 2);
                        bAN2 = tmp - bakBeitrag;
                        bAN = bAN2 / input.getSVBrutto();
                    }
                    else
                    {
                        // From the minimum base upward, the employee pays the difference between
                        // the full rate and the employer rate, rounded to 2 places.
                        bAN = kernparameter.getBeitragssatzRV() - kernparameter.getBeitragssatzAGMinijobRV();
                        bAN2 = MathUtilsJN.round(input.getSVBrutto() * bAN, 2);
                    }
                }
                else
                {
                    // Without the top-up option, the employee pays nothing and only the employer
                    // amount makes up the total.
                    bAN = 0;
                    bAN2 = 0;
                }
                output.setBeitragssatzAN(bAN);
                output.setBeitragAN(bAN2);
                output.setBeitragGesamt(bakBeitrag + bAN2);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                // A gross above the mini-job limit and up to the midi-job limit goes to the base
                // class's transition-zone calculation. Anything higher uses its default
                // calculation.
                berechneGleitzone(kernparameter.getBeitragssatzRV());
            }
            else
            {
                berechneDefault(kernparameter.getBeitragssatzRV());
            }
        }

        /**
         * Ueberpruefung Eingabe-Parameter
         */
        private bool validateInput()
        {
            // Both the gross and the preset contribution must be non-negative, and either
            // violation throws a plain Exception.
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
