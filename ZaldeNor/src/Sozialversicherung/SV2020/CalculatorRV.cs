namespace ZaldeNor.Sozialversicherung.SV2020
{
    using ZaldeNor.Sozialversicherung.Input;
    using ZaldeNor.Sozialversicherung.Output;
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Util;

    /// <summary>
    /// Calculator für die Berechnung der sozialversicherten RV-Beiträge
    /// </summary>
    /// <since>GeRV_2.0</since>
    public class CalculatorRV : BaseCalculatorAVRV2020<IInputRV>
    {
        /// <summary>
        /// Erstellt einen neuen <see cref="CalculatorRV"/>.
        /// </summary>
        /// <param name="input">Input</param>
        /// <param name="output">Output</param>
        public CalculatorRV(IInputRV input, IOutputSV output)
            : base(input, output)
        {
        }

        /// <summary>
        /// Führt die Berechnung durch.
        /// </summary>
        public void calculate()
        {
            // validateInput either throws or returns true, so the body always runs for valid
            // input; a negative SV-Brutto or preset contribution aborts the whole calculation with
            // an exception.
            if (validateInput())
            {
                VersicherungsstatusAVRV versicherungsstatusRV = input.getVersicherungsstatus();

                // Statuses not listed in the switch leave every contribution field untouched, so
                // the output keeps whatever values it held before.
                switch (versicherungsstatusRV)
                {
                    case VersicherungsstatusAVRV.FREI:
                        //freie Versicherte sind per Definition von irgendwas ausgeschlossen, haben also 
                        //auch keine SV-Beiträge
                        output.setBeitragAN(0);
                        // All five output values are zeroed so that a reused output object carries
                        // no figures from an earlier run.
                        output.setBeitragAG(0);
                        output.setBeitragGesamt(0);
                        output.setBeitragssatzAN(0);
                        output.setBeitragssatzAG(0);

                        break;
                    case VersicherungsstatusAVRV.FREIWILLIG:
                        //Freiwillige zahlen auf Basis ihrer SV-Brutto
                        output.setBruttoAN(input.getSVBrutto());
                        // The employer gross is set to the raw SV-Brutto here, even though
                        // berechneFreiwillig may later replace the employee gross with the Minijob
                        // floor or the BBG cap.
                        output.setBruttoAG(input.getSVBrutto());
                        berechneFreiwillig();

                        break;
                    case VersicherungsstatusAVRV.PFLICHT:
                        // A gross of exactly zero skips the Gleitzone and the rate lookup
                        // entirely, and no gross is assigned on either side.
                        if (input.getSVBrutto() == 0)
                        {
                            //Pflichtversicherte Rentner haben ggf. kein Bruttogehalt.
                            //(keine Gleitzone!)
                            //Daher wird kein Brutto zugewiesen und sie haben keine SV-Abgaben.
                            //Entsprechend auch keine AN-Abgaben für die RV!
                            output.setBeitragAN(0);
                            output.setBeitragAG(0);
                            output.setBeitragGesamt(0);
                            output.setBeitragssatzAN(0);
                            output.setBeitragssatzAG(0);
                        }
                        else
                        {
                            //Pflichtversicherte müssen versicherungsrechtlich wählen, ob sie
                            //Arbeitnehmer, Selbständige oder berufstätig sind
                            if (input.isIstAzubi())
                            {
                                // Trainees keep their full SV-Brutto as employee gross because the
                                // Gleitzone reduction is not applied to them.
                                output.setBruttoAN(input.getSVBrutto());
                            }
                            else
                            {
                                // Gleitzonenentgeld
                                output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(input, kernparameter));
                            }

                            // The employer side always uses the unreduced SV-Brutto, even when the
                            // employee gross was lowered by the Gleitzone.
                            output.setBruttoAG(input.getSVBrutto());

                            berechnePflichtversichert();
                        }

                        break;
                }

                /* Ist die Pflichtversorgung KEIN Arbeitsentgelt,
                 * so wird kein Brutto für den AN angesetzt
                 */
                Pflichtversorgung? pflichtversorgung = input.getPflichtversorgung();
                // This check runs after the switch for every status, so it overrides any employee
                // gross set above, including the floor or cap set in berechneFreiwillig. The
                // contributions themselves are left as computed.
                if (pflichtversorgung == Pflichtversorgung.KEINE_ARBEITSENTGELT)
                {
                    output.setBruttoAN(0);
                }
            }
        }

        /// <summary>
        /// Berechnung für Selbständige, Arbeitnehmer und Berufstätige.
        /// </summary>
        private void berechnePflichtversichert()
        {
            // The trainee check comes first, so a trainee who is also flagged as employee is
            // handled only by berechneAzubi.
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
                // Anyone who is neither trainee nor employee falls through to the self-employed
                // path.
                berechneSelbstaendigPflicht();
            }
        }

        /// <summary>
        /// Berechnung für Selbständige
        /// </summary>
        private void berechneSelbstaendigPflicht()
        {
            // Regelbeitrag wird immer berechnet
            decimal beitrag = MathUtilsJN.roundDefault(input.getBezugsgroesseAVRV() *
                                                       kernparameter.getBeitragssatzRV());

            // The standard contribution is based on the Bezugsgröße, not on the SV-Brutto. Without
            // the Regelbeitrag choice, the voluntary calculation applies instead.
            if (input.isIstRegelbeitrag())
            {
                //Versicherter übt die Wahl der Regelbeitragszahlung aus. AG trägt nichts bei.
                output.setBeitragAN(beitrag);
                output.setBeitragAG(0);
                output.setBeitragGesamt(beitrag);
                output.setBeitragssatzAG(0);
                output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
            }
            else
            {
                // Self-employed people without the Regelbeitrag are calculated exactly like
                // voluntary members, including the Minijob floor and the BBG cap.
                berechneFreiwillig();
            }
        }

        /// <summary>
        /// Berechnung für Freiwillige
        /// </summary>
        private void berechneFreiwillig()
        {
            // The branches below are exclusive: either the preset amount is used, or exactly one
            // of floor, cap or actual gross is.
            decimal beitrag;

            //Versicherter wählt Beitrag, dann wird Brutto gesetzt (kommt vorher aus Oberklasse)
            if (input.isIstBeitragsvorgabe())
            {
                // Die Beitragshöhe wurde vorgegeben.
                beitrag = input.getBeitragVorgegeben();
            }
            else
            {
                // Minimum im Brutto
                if (input.getSVBrutto() < kernparameter.getMinijobgrenze())
                {
                    // A gross below the Minijob limit is raised to that limit, and the
                    // contribution is charged on the limit rather than on the actual gross.
                    output.setBruttoAN(kernparameter.getMinijobgrenze());
                    beitrag = MathUtilsJN.roundDefault(
                        kernparameter.getMinijobgrenze() * kernparameter.getBeitragssatzRV());
                }
                else if (input.getSVBrutto() > input.getBBGGRV())
                {
                    //Maximum im Brutto, Obergrenze für Berechnung
                    output.setBruttoAN(input.getBBGGRV());
                    // A gross above the BBG is capped, so the contribution never exceeds BBG ×
                    // rate.
                    beitrag = MathUtilsJN.roundDefault(
                        input.getBBGGRV() * kernparameter.getBeitragssatzRV());
                }
                else
                {
                    beitrag = MathUtilsJN.roundDefault(
                        input.getSVBrutto() * kernparameter.getBeitragssatzRV());
                }
            }

            // Voluntary and self-employed contributions are borne entirely by the insured person,
            // so the employer share and employer rate are zero.
            output.setBeitragAN(beitrag);
            output.setBeitragAG(0);
            output.setBeitragGesamt(beitrag);
            output.setBeitragssatzAG(0);
            output.setBeitragssatzAN(kernparameter.getBeitragssatzRV());
        }

        /// <summary>
        /// Berechnung für Nur-Arbeitnehmer
        /// </summary>
        private void berechneArbeitnehmer()
        {
            //minijob
            if (input.getSVBrutto() <= kernparameter.getMinijobgrenze())
            {
                // In a Minijob the employer pays the flat Minijob rate on the actual gross, and
                // this amount is not rounded.
                output.setBeitragssatzAG(kernparameter.getBeitragssatzAGMinijobRV());
                decimal beitragAG = input.getSVBrutto() * kernparameter.getBeitragssatzAGMinijobRV();
                output.setBeitragAG(beitragAG);

                decimal beitragssatzAN;
                decimal beitragAN;
                // Only with Aufstockung does the employee pay the difference up to the full RV
                // rate; otherwise the employee share is zero.
                if (input.isIstAufstockung())
                {
                    // MBG
                    if (input.getSVBrutto() < kernparameter.getMBGMinijobRV())
                    {
                        // Below the minimum assessment base (MBG) the full contribution is charged
                        // on the MBG itself, and the employee pays whatever the employer's share
                        // does not cover.
                        decimal betrag = MathUtilsJN.round(kernparameter.getMBGMinijobRV() *
                                                           kernparameter.getBeitragssatzRV(), 2);
                        beitragAN = betrag - beitragAG;
                        // SV-Brutto is greater than zero here, because zero is handled earlier as
                        // PFLICHT without a gross, so the division is defined. The resulting rate
                        // is an effective rate, not a statutory one.
                        beitragssatzAN = beitragAN / input.getSVBrutto();
                    }
                    else
                    {
                        // Employee rate = full RV rate minus employer Minijob rate; for example,
                        // 0.186 − 0.15 gives 0.036.
                        beitragssatzAN = kernparameter.getBeitragssatzRV() -
                                         kernparameter.getBeitragssatzAGMinijobRV();
                        beitragAN = MathUtilsJN.round(input.getSVBrutto() * beitragssatzAN, 2);
                    }
                }
                else
                {
                    // Normal
                    beitragssatzAN = 0;
                    beitragAN = 0;
                }

                output.setBeitragssatzAN(beitragssatzAN);
                output.setBeitragAN(beitragAN);
                output.setBeitragGesamt(beitragAG + beitragAN);
            }
            else if (input.getSVBrutto() <= kernparameter.getMidijobgrenze())
            {
                // Gross above the Minijob limit and up to the Midijob limit is handled as the
                // Gleitzone.
                berechneGleitzone(kernparameter.getBeitragssatzRV());
            }
            else
            {
                //Normalfall
                berechneDefault(kernparameter.getBeitragssatzRV());
            }
        }

        /// <summary>
        /// Prüft, ob alle nötigen Eingaben zur Berechnung gesetzt sind.
        /// </summary>
        /// <returns>True, wenn alle nötigen Werte im Input vorhanden sind.</returns>
        private bool validateInput()
        {
            // A negative value throws an exception instead of returning false, so callers never
            // see a partial result.
            if (input.getSVBrutto() < 0m)
            {
                //es ist logisch unmöglich, dass das Brutto negativ ist
                throw new System.Exception("SVBrutto < 0");
            }

            if (input.getBeitragVorgegeben() < 0m)
            {
                //es ist logisch unmöglich, dass der vorgegebene Beitrag negativ ist
                throw new System.Exception("BeitragVorgegeben < 0");
            }

            return true;
        }
    }
}
