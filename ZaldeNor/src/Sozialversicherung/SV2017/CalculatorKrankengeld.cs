/*
 * Computes a monthly gross and net sick pay for members of the statutory scheme who are entitled
 * to it; private members and those without entitlement get 0 in both outputs. The gross, capped at
 * the ceiling, and the net salary are turned into daily values by dividing by 30. The daily sick
 * pay is the smaller of 70 % of the daily gross and 90 % of the daily net, and the employee shares
 * of care, pension and unemployment insurance are taken off it. Both results are multiplied by 30
 * again.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    /// Die Klasse kapselt die Berechnung des Krankengeldzahlbetrags.
    public class CalculatorKrankengeld
    {
        private readonly IInputKrankengeld input;
        private readonly IOutputKrankengeld output;
        /// Kernparameter "Sozialversicherung".
        private readonly IKernparameterSV kernparameter;

        /**
         * Konstruktor
         * 
         * @param input	Objekt für die Krankengeldeingabe
         * @param output	Objekt für die Krankengeldausgabe
         */
        public CalculatorKrankengeld(IInputKrankengeld input1, IOutputKrankengeld output1)
        {
            input = input1;
            output = output1;
            // The core parameters are always those for 2017, whatever the input holds.
            kernparameter = KernparameterSV.getKernparameter(2017);
        }

        public void calculate()
        {
            // validateInput always returns true, so the calculation always runs.
            if (validateInput())
            {
                decimal nettokrankengeldZahlbetrag = 0;  //zahlbetrag Netto Krankengeld
                decimal taeglkrankengeld = 0;
                if (!input.isIstPrivat())
                {
                    if (input.isIstAnspruchKrankengeld())
                    {
                        decimal taeglichesBrutto;
                        //täglicher Bruttolohn
                        if (kernparameter.getBBGGKV() > input.getSVBrutto())
                        {
                            // The monthly gross is capped at the ceiling before dividing. For
                            // example, a gross of 3000 gives 100 per day and 70 % of that is 70; a
                            // net of 2100 gives 70 per day and 90 % of that is 63, so the sick pay
                            // is 63.
                            taeglichesBrutto = MathUtilsJN.roundDefault(input.getSVBrutto() / 30); //RUNDEN
                        }
                        else
                        {
                            taeglichesBrutto = MathUtilsJN.roundDefault(kernparameter.getBBGGKV() / 30);//RUNDEN
                        }
                        //täglicher Nettolohn
                        decimal taeglichesNetto = MathUtilsJN.roundDefault(input.getNettogehalt() / 30); //RUNDEN
                        //ermitteln der 70% des Bruttolohns
                        decimal siebzprozBruttolohn = MathUtilsJN.roundDefault(taeglichesBrutto * 0.7m); //RUNDEN

                        //ermitteln der 90% des Nettolohn
                        decimal neunzigprozNettolohn = MathUtilsJN.roundDefault(taeglichesNetto * 0.9m); //RUNDEN

                        //taeglkrankengeld ist das kleinere der beiden Werte

                        taeglkrankengeld = Math.Min(siebzprozBruttolohn, neunzigprozNettolohn);
                        // The employee care rate depends on the federal state, through SV_Tools.
                        decimal pvBeitragsrate = MathUtilsJN.roundDefault(taeglkrankengeld * SV_Tools.getBeitragssatzPflegeAN(
                            kernparameter.getBeitragssatzPV(), input.getBundesland())); //RUNDEN
                        if (input.isPflegezuschlag())
                        {
                            // The childless surcharge is rounded on its own and added in full to
                            // the employee's care deduction.
                            pvBeitragsrate = pvBeitragsrate +
                                    MathUtilsJN.roundDefault(taeglkrankengeld *
                                    kernparameter.getBeitragssatzPVZusatzkinderlos()); //RUNDEN

                        }
                        //Rentenversicherung
                        decimal rvBeitragsrate = MathUtilsJN.roundDefault(taeglkrankengeld *
                                (kernparameter.getBeitragssatzRV() / 2)); //RUNDEN
                        //Arbeitslosenversicherung
                        decimal avBeitragsrate = MathUtilsJN.roundDefault(taeglkrankengeld *
                                (kernparameter.getBeitragssatzAV() / 2)); //RUNDEN
                        //Zahlbetrag / Nettokrankengeld
                        nettokrankengeldZahlbetrag = taeglkrankengeld - pvBeitragsrate - rvBeitragsrate - avBeitragsrate;
                    }
                }
                //Output
                output.setBruttoKrankengeld(taeglkrankengeld * 30);
                // Both values are daily amounts times 30. When there is no entitlement they stay
                // at their starting value of 0.
                output.setNettoKrankengeld(nettokrankengeldZahlbetrag * 30);
            }
        }

        /**
         * Eingaben prüfen.
         */
        private Boolean validateInput()
        {
            return true;
        }
    }
}
