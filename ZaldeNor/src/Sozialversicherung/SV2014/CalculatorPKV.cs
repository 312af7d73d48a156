/*
 * Computes subsidies toward private health (KV) and care (PV) contributions using the 2014
 * parameter set. calculate validates the two contribution amounts, sets the KV and PV subsidies
 * from the gross (or zero when the input is not eligible), and always sets the pension and LAK
 * subsidies. Each subsidy is a base capped by BBGGKV times an _AG rate, limited to half of the
 * matching contribution.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public class CalculatorPKV
    {
        private readonly IInputPKV input;
        private readonly IOutputPKV output;
        private readonly IKernparameterSV kernparameter;

        /// <summary>
        /// The parameters are fixed to 2014 at construction, and the input and output references
        /// are reused by every later calculate call.
        /// </summary>
        public CalculatorPKV(IInputPKV input1, IOutputPKV output1)
        {
            input = input1;
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2014);
        }

        public void calculate()
        {
            if (validateInput())
            {
                // Beitragszuschuss
                if (input.isIstZuschussFaehig())
                {
                    // Inputs that are not eligible get zero KV and PV subsidies, but the pension
                    // and LAK subsidies below are computed regardless.
                    berechneZuschussKV();
                    berechneZuschussPV();
                }
                else
                {
                    output.setZuschussKV(0);
                    output.setZuschussPV(0);
                }

                // Beitragszuschuss fuer Rente
                berechneZuschussKVRente();

                // Beitragszuschuss für LAK
                berechneZuschussKVLAK();
            }
        }


        private void berechneZuschussKV()
        {
            decimal beitragsbezug;
            // Example: gross 5000, BBGGKV 4000 and an _AG rate of 0.073 give 292.00. With a
            // BeitragKV of 500 the limit is 250.00, so 250.00 is written.
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                beitragsbezug = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                // priv und gest gleiche Formel
                beitragsbezug = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV_AG());
            }
            // limitiert auf den Gesamtzuschuss (= bis zur Haelfte des KV und PV-Betrages)
            decimal beitragLimit = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (beitragLimit < beitragsbezug)
            {
                output.setZuschussKV(beitragLimit);
            }
            else
            {
                output.setZuschussKV(beitragsbezug);
            }
        }

        private void berechneZuschussKVRente()
        {
            decimal beitragsbezug;
            // The pension base is capped at BBGGKV exactly like the gross.
            if (input.getRente() > input.getBBGGKV())
            {
                beitragsbezug = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                // priv und gest gleiche Formel
                beitragsbezug = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG());
            }
            // limitiert auf den Gesamtzuschuss (= bis zur Haelfte des KV und PV-Betrages)
            decimal beitragLimit = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (beitragLimit < beitragsbezug)
            {
                output.setZuschussKVRente(beitragLimit);
            }
            else
            {
                output.setZuschussKVRente(beitragsbezug);
            }
        }

        private void berechneZuschussKVLAK()
        {
            decimal beitragsbezug;
            // LAK only gets the room left after the pension, and Math.Max keeps it non-negative.
            // Example: BBGGKV 4000, pension 3500 and LAK 800 give a base of 500. A pension above
            // BBGGKV yields 0.
            decimal diffLAK = Math.Max(input.getBBGGKV() - input.getRente(), 0);
            if (input.getLAK() > diffLAK)
            {
                beitragsbezug = MathUtilsJN.roundDefault(diffLAK * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                // priv und gest gleiche Formel
                beitragsbezug = MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzGKV_AG());
            }
            // limitiert auf den Gesamtzuschuss (= bis zur Haelfte des KV und PV-Betrages)
            decimal beitragLimit = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            // Each of the three KV subsidies is checked against half of BeitragKV on its own, so
            // together they can exceed that half.
            if (beitragLimit < beitragsbezug)
            {
                output.setZuschussKVLAK(beitragLimit);
            }
            else
            {
                output.setZuschussKVLAK(beitragsbezug);
            }
        }

        private void berechneZuschussPV()
        {
            decimal beitragsbezug;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                // The PV rate comes from SV_Tools.getBeitragssatzPflegeAG, which takes the
                // Bundesland into account, and the result is limited by half of BeitragPV.
                beitragsbezug = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                // priv und gest gleiche Formel
                beitragsbezug = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            // limitiert auf den Gesamtzuschuss (= bis zur Haelfte des KV und PV-Betrages)
            decimal beitragLimit = MathUtilsJN.roundDefault(input.getBeitragPV() / 2);
            if (beitragLimit < beitragsbezug)
            {
                output.setZuschussPV(beitragLimit);
            }
            else
            {
                output.setZuschussPV(beitragsbezug);
            }
        }

        /// <summary>
        /// Negative KV or PV contributions throw. Gross, pension and LAK are not checked here.
        /// </summary>
        private bool validateInput()
        {
            // Check for invalid input
            if (input.getBeitragKV() < 0)
            {
                throw new Exception("BeitragKV < 0");
            }
            if (input.getBeitragPV() < 0)
            {
                throw new Exception("BeitragPV < 0");
            }
            return true;
        }
    }
}
