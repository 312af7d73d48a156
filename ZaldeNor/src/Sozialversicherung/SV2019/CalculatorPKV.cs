/*
 * Computes 2019 employer subsidies towards private health and care insurance on SVBrutto, pension
 * and LAK, and writes each one to IOutputPKV. Each subsidy is the AG rate on the income capped at
 * the ceiling, but never more than half the private premium from input. The KV and PV subsidies on
 * SVBrutto run only when isIstZuschussFaehig holds and are otherwise set to zero, while the
 * pension and LAK subsidies always run.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class CalculatorPKV {
        private readonly IInputPKV input;
        private readonly IOutputPKV output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorPKV(IInputPKV input1, IOutputPKV output1) {
            input = input1;
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2019);
        }

        public void calculate() {
            if (validateInput()) {
                if (input.isIstZuschussFaehig()) {
                    berechneZuschussKV();
                    berechneZuschussPV();
                }
                else {
                    output.setZuschussKV(0);
                    output.setZuschussPV(0);
                }
                berechneZuschussKVRente();
                berechneZuschussKVLAK();
            }
        }

        /// <summary>
        /// The rate is the AG rate plus half the Zusatzbeitrag. Example: a ceiling of 4537.50 at
        /// 7.75% gives 351.65625 before rounding, and a premium of 600 caps the subsidy at 300.
        /// </summary>
        private void berechneZuschussKV()  {
            decimal zuschussBerechnung;
            if (input.getSVBrutto() > input.getBBGGKV())
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getBBGGKV() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            else
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getSVBrutto() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));

            decimal halberBeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (halberBeitrag < zuschussBerechnung)
                output.setZuschussKV(halberBeitrag);
            else
                output.setZuschussKV(zuschussBerechnung);
        }

        /// <summary>
        /// This is the same rule applied to the pension, again capped at half of getBeitragKV.
        /// </summary>
        private void berechneZuschussKVRente() {
            decimal zuschussBerechnung;
            if (input.getRente() > input.getBBGGKV())
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getBBGGKV() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            else
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getRente() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));

            decimal halberBeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);
            if (halberBeitrag < zuschussBerechnung)
                output.setZuschussKVRente(halberBeitrag);
            else
                output.setZuschussKVRente(zuschussBerechnung);
        }

        private void berechneZuschussKVLAK() {
            decimal zuschussBerechnung;
            // Room for LAK after the pension, floored at zero. Example: ceiling 4537.50 and
            // pension 5000 leave 0, so the LAK subsidy is zero.
            decimal diff = Math.Max(input.getBBGGKV() - input.getRente(), 0);

            if (input.getLAK() > diff)
                zuschussBerechnung = MathUtilsJN.roundDefault(diff * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            else
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getLAK() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));

            decimal halberBeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() / 2);

            if (halberBeitrag < zuschussBerechnung)
                output.setZuschussKVLAK(halberBeitrag);
            else
                output.setZuschussKVLAK(zuschussBerechnung);
        }

        /// <summary>
        /// The employer PV rate depends on the Bundesland through SV_Tools, and the subsidy is
        /// capped at half of getBeitragPV.
        /// </summary>
        private void berechneZuschussPV() {
            decimal zuschussBerechnung;
            if (input.getSVBrutto() > input.getBBGGKV())
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            else
                zuschussBerechnung = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            
            decimal halberBeitrag = MathUtilsJN.roundDefault(input.getBeitragPV() / 2);
            if (halberBeitrag < zuschussBerechnung)
                output.setZuschussPV(halberBeitrag);
            else
                output.setZuschussPV(zuschussBerechnung);
        }

        /// <summary>
        /// A negative KV or PV premium throws; otherwise the method returns true.
        /// </summary>
        private bool validateInput() {
            if (input.getBeitragKV() < 0) {
                throw new System.Exception("BeitragKV < 0");
            }
            if (input.getBeitragPV() < 0) {
                throw new System.Exception("BeitragPV < 0");
            }
            return true;
        }
    }
}
