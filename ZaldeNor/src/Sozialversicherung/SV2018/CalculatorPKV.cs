/*
 * Computes employer subsidies toward private health and care insurance premiums. Each subsidy is
 * the lower of half the relevant private premium and the employer rate applied to a capped income.
 * The capped income is SVBrutto for KV and PV, the pension for Rente, and LAK within the room the
 * pension leaves under the BBGGKV. The KV and PV subsidies depend on the IstZuschussFaehig flag,
 * but the pension and LAK subsidies are computed every time. Each KV variant uses half of
 * BeitragKV on its own.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;
using System.Linq;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class CalculatorPKV
    {
        private readonly IInputPKV input;
        private readonly IOutputPKV output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorPKV(IInputPKV input1, IOutputPKV output1) 
        { 
            input = input1; 
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2018);
        }

        public void calculate()
        {
            if (validateInput())
            {
                // Without eligibility, the KV and PV subsidies are written as 0, while the pension
                // and LAK subsidies below are still computed.
                if (input.isIstZuschussFaehig())
                {
                    berechneZuschussKV();
                    berechneZuschussPV();
                }
                else
                {
                    output.setZuschussKV(0);
                    output.setZuschussPV(0);
                }
                berechneZuschussKVRente();
                berechneZuschussKVLAK();
            }
        }

        /// <summary>
        /// For example, BeitragKV 600 gives 300. SVBrutto 5000 above BBGGKV 4000 at an employer
        /// rate of 0.073 gives 292, so the subsidy is 292.
        /// </summary>
        private void berechneZuschussKV()
        {
            decimal bruttoMax;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getSVBrutto() * kernparameter.getBeitragssatzGKV_AG());
            }

            decimal pvMax = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (pvMax < bruttoMax)
            {
                output.setZuschussKV(pvMax);
            }
            else
            {
                output.setZuschussKV(bruttoMax);
            }
        }
        private void berechneZuschussKVRente()
        {
            decimal bruttoMax;
            if (input.getRente() > input.getBBGGKV())
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getBBGGKV() * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getRente() * kernparameter.getBeitragssatzGKV_AG());
            }

            decimal pvMax = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (pvMax < bruttoMax)
            {
                output.setZuschussKVRente(pvMax);
            }
            else
            {
                output.setZuschussKVRente(bruttoMax);
            }
        }

        private void berechneZuschussKVLAK()
        {
            // The LAK room is the BBGGKV minus the pension, never below 0. A pension at or above
            // the BBGGKV leaves no room and therefore no LAK subsidy.
            decimal restBBG = Math.Max(input.getBBGGKV() - input.getRente(), 0);
            decimal bruttoMax;
            if (input.getLAK() > restBBG)
            {
                bruttoMax = MathUtilsJN.roundDefault(restBBG * kernparameter.getBeitragssatzGKV_AG());
            }
            else
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getLAK() * kernparameter.getBeitragssatzGKV_AG());
            }

            decimal pvMax = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (pvMax < bruttoMax)
            {
                output.setZuschussKVLAK(pvMax);
            }
            else
            {
                output.setZuschussKVLAK(bruttoMax);
            }
        }

        /// <summary>
        /// The employer PV rate depends on the Bundesland, and the result is capped at half of
        /// BeitragPV.
        /// </summary>
        private void berechneZuschussPV()
        {
            decimal bruttoMax;
            if (input.getSVBrutto() > input.getBBGGKV())
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                bruttoMax = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }

            decimal pvMax = MathUtilsJN.roundDefault(input.getBeitragPV() / 2);
            if (pvMax < bruttoMax)
            {
                output.setZuschussPV(pvMax);
            }
            else
            {
                output.setZuschussPV(bruttoMax);
            }
        }

        /// <summary>
        /// Negative premiums throw an exception, which stops the calculation before any output is
        /// written.
        /// </summary>
        private bool validateInput()
        {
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
