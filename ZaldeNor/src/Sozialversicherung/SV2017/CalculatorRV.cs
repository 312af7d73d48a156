/*
 * Computes 2017 pension insurance (RV) contributions from the Versicherungsstatus. Under PFLICHT,
 * Azubis go to the base Azubi logic and employees to berechneArbeitnehmer (Minijob with optional
 * Aufstockung, Gleitzone or default). Self-employed go to a Regelbeitrag on the Bezugsgröße or to
 * the freiwillig rules. FREIWILLIG uses berechneFreiwillig, which puts everything on the AN side.
 * After any branch, an Altersvollrente as Pflichtversorgung zeroes BruttoAN but leaves the
 * computed contributions.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    /// <summary>
    /// RV-Berechnungsklasse
    /// </summary>
    public class CalculatorRV : BaseCalculatorAVRV2017<IInputRV>
    {
        /// <summary>
        /// RV-Berechnungsklasse
        /// </summary>
        /// <param name="input"></param>
        /// <param name="output"></param>
        public CalculatorRV(IInputRV input, IOutputSV output)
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

                switch (versicherungsstatus)
                {
                    case VersicherungsstatusAVRV.FREI:
                        output.setBeitragAN(0);
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);
                        break;

                    case VersicherungsstatusAVRV.PFLICHT:
                        // Zero SVBrutto short-circuits to zeros, so the division by SVBrutto in
                        // the Aufstockung path never sees zero.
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

                    case VersicherungsstatusAVRV.FREIWILLIG:
                        // Brutto is set first because berechneFreiwillig may overwrite BruttoAN
                        // with the Minijobgrenze or the BBG.
                        output.setBruttoAN(input.getSVBrutto());
                        output.setBruttoAG(input.getSVBrutto());
                        berechneFreiwillig();
                        break;
                }

                // This runs after every status branch, so BruttoAN is cleared even when a
                // contribution was computed.
                if (input.getPflichtversorgung() == Common_Base_Calc.Types.Enums.Pflichtversorgung.Altersvollrente)
                {
                    output.setBruttoAN(0);
                }
            }
        }

        /// <summary>
        /// berechnet den Pflichtversicherten
        /// </summary>
        private void berechnePflichtversichert()
        {
            // Azubi status takes precedence over the employee/self-employed split.
            if (input.isIstAzubi())
            {
                berechneAzubi(kernparameter.getBeitragssatzRV());
                return;
            }

            if (input.isIstArbeitnehmer())
            {
                berechneArbeitnehmer();
            }
            else
            {
                berechneSelbstaendigPflicht();
            }
        }

        /// <summary>
        /// berechnet selbstständig pflicht
        /// </summary>
        private void berechneSelbstaendigPflicht()
        {
            decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() * kernparameter.getBeitragssatzRV());
            // With a Regelbeitrag the RV rate on the Bezugsgröße is paid wholly by the AN.
            // Otherwise the freiwillig rules apply on SVBrutto.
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

        /// <summary>
        /// berechnet freiwillig
        /// </summary>
        private void berechneFreiwillig()
        {
            decimal beitrag;
            // A given contribution is used as is, unrounded and unclamped. Otherwise SVBrutto
            // below the Minijobgrenze is raised to it as a minimum, and above the BBG is capped at
            // it. Example: limit 400, rate 0.2, SVBrutto 300 gives 80.00 and BruttoAN 400.
            if (input.isIstBeitragsvorgabe())
            {
                beitrag = input.getBeitragVorgegeben();
            }
            else if (input.getSVBrutto() < kernparameter.getMinijobgrenze())//Wenn KEIN Beitrag vorgegeben wurde und Lohn unter Minijobgrenze -> Mindestbeitrag
            {
                output.setBruttoAN(kernparameter.getMinijobgrenze());
                beitrag = MathUtilsJN.roundDefault(kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
            }
            else if (input.getSVBrutto() > input.getBBGGRV())//Wenn KEIN Beitrag vorgegeben wurde und Lohn über BBGGRV -> Höchstbeitrag
            {
                output.setBruttoAN(input.getBBGGRV());
                beitrag = MathUtilsJN.roundDefault(input.getBBGGRV() * kernparameter.getBeitragssatzRV());
            }
            else
            {
                beitrag = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzRV());
            }

            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
            output.setBeitragssatzAG(0);
            // The reported AN rate is the plain RV rate, even when a given contribution was used.
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }

        /// <summary>
        /// berechnet Arbeitnehmer
        /// </summary>
        private void berechneArbeitnehmer()
        {
            // In a Minijob the AG pays its flat Minijob rate on SVBrutto, and that amount is used
            // unrounded.
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());

                decimal beitragAG = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(beitragAG);

                decimal beitragssatzAN;
                decimal beitragAN;

                // Aufstockung
                if (input.isIstAufstockung())
                {
                    // With Aufstockung the AN tops up to the full RV rate. Below getMBGMinijobRV
                    // the full rate is charged on that amount, minus the AG share. Example: 175 ×
                    // 0.2 = 35.00; with SVBrutto 100 and AG rate 0.15 the AN pays 35.00 − 15.00 =
                    // 20.00, an effective rate of 0.2. At or above it the AN rate is the
                    // difference of the two rates, applied to SVBrutto.
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV())
                    {
                        decimal MBGBeitragAN = MathUtilsJN.round(kernparameter.getMBGMinijobRV() * kernparameter.getBeitragssatzRV(), 2);
                        beitragAN = MBGBeitragAN - beitragAG;
                        beitragssatzAN = beitragAN / input.getSVBrutto();
                    }
                    else
                    {
                        beitragssatzAN = kernparameter.getBeitragssatzRV() - kernparameter.getBeitragssatzAGMinijobRV();
                        beitragAN = MathUtilsJN.round(input.getSVBrutto() * beitragssatzAN, 2);
                    }
                }
                else // keine Aufstockung
                {
                    // Without Aufstockung only the AG contribution is due.
                    beitragssatzAN = 0;
                    beitragAN = 0;
                }

                output.setBeitragssatzAN(beitragssatzAN);
                output.setBeitragAN(beitragAN);
                output.setBeitragGesamt(beitragAG + beitragAN);
            }
            else
            {
                if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
                {
                    berechneGleitzone(kernparameter.getBeitragssatzRV());
                }
                else
                {
                    berechneDefault(kernparameter.getBeitragssatzRV());
                }
            }
        }

        /// <summary>
        /// Validiert die Eingaben
        /// </summary>
        /// <returns>wenn Eingaben i.O.</returns>
        /// <exception cref="Exception">SVBrutto bzw. BeitragVorgegeben &lt; 0</exception>
        private bool validateInput()
        {
            if (input.getSVBrutto() < 0)
            {
                throw new Exception("SVBrutto < 0");
            }

            // A negative given contribution is rejected even when isIstBeitragsvorgabe is false.
            if (input.getBeitragVorgegeben() < 0)
            {
                throw new Exception("BeitragVorgegeben < 0");
            }

            return true;
        }
    }
}
