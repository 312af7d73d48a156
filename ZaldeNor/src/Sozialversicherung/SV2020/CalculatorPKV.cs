/*
 * Computes employer subsidies for a private health and care policy using the 2020 parameters. Each
 * subsidy is the lesser of half the policy premium and the employer share on the relevant income
 * capped at BBGGKV. The KV and PV subsidies are only computed for subsidy-eligible input and are
 * otherwise set to zero. The pension and LAK subsidies are always computed. The health rate is the
 * AG rate plus half of Zusatzbeitrag.
 */
using System;

using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    public class CalculatorPKV
    {
        private readonly IInputPKV input;
        private readonly IOutputPKV output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorPKV(IInputPKV input1, IOutputPKV output1)
        {
            this.input = input1;
            this.output = output1;
            this.kernparameter = KernparameterSV.getKernparameter(2020);
        }

        public void calculate()
        {
            // validateInput throws on negative premiums instead of returning false.
            if (this.validateInput())
            {
                if (this.input.isIstZuschussFaehig())
                {
                    berechneZuschussKV();
                    berechneZuschussPV();
                }
                else
                {
                    output.setZuschussKV(0m);
                    output.setZuschussPV(0m);
                }

                berechneZuschussKVRente();
                berechneZuschussKVLAK();
            }
        }

        private void berechneZuschussKV()
        {
            decimal zuschuss;
            // With SVBrutto 5000 and BBG 4000, the base is 4000. A premium of 600 gives a half of
            // 300, which is used if it is lower than the computed share.
            if (this.input.getSVBrutto() > this.input.getBBGGKV())
            {
                zuschuss = MathUtilsJN.roundDefault(this.input.getBBGGKV() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }
            else
            {
                zuschuss = MathUtilsJN.roundDefault(input.getSVBrutto() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }

            decimal zuschussPKV = MathUtilsJN.roundDefault(this.input.getBeitragKV() / 2.0m);

            if (zuschussPKV < zuschuss)
            {
                this.output.setZuschussKV(zuschussPKV);
            }
            else
            {
                this.output.setZuschussKV(zuschuss);
            }
        }


        private void berechneZuschussKVRente()
        {
            decimal zuschuss;
            if (this.input.getRente() > this.input.getBBGGKV())
            {
                zuschuss = MathUtilsJN.roundDefault(this.input.getBBGGKV() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }
            else
            {
                zuschuss = MathUtilsJN.roundDefault(input.getRente() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }

            // The pension and LAK subsidies are each compared with the same half premium on their
            // own.
            decimal zuschussPKV = MathUtilsJN.roundDefault(this.input.getBeitragKV() / 2.0m);

            if (zuschussPKV < zuschuss)
            {
                this.output.setZuschussKVRente(zuschussPKV);
            }
            else
            {
                this.output.setZuschussKVRente(zuschuss);
            }
        }


        private void berechneZuschussKVLAK()
        {
            decimal zuschuss;

            // LAK is limited to the ceiling left after the pension, never below zero. BBG 4000 and
            // Rente 3500 give 500, so a LAK of 800 is charged on 500.
            decimal diff = Math.Max(this.input.getBBGGKV() - this.input.getRente(), 0m);

            //min lak
            if (this.input.getLAK() > diff)
            {
                zuschuss = MathUtilsJN.roundDefault(diff * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }
            else
            {
                zuschuss = MathUtilsJN.roundDefault(this.input.getLAK() * (kernparameter.getBeitragssatzGKV_AG() + input.getZusatzBeitrag() / 2.0m));
            }

            decimal zuschussPKV = MathUtilsJN.roundDefault(this.input.getBeitragKV() / 2.0m);

            if (zuschussPKV < zuschuss)
            {
                this.output.setZuschussKVLAK(zuschussPKV);
            }
            else
            {
                this.output.setZuschussKVLAK(zuschuss);
            }
        }

        private void berechneZuschussPV()
        {
            decimal zuschuss;
            if (this.input.getSVBrutto() > this.input.getBBGGKV())
            {
                // The PV employer rate comes from SV_Tools and depends on the Bundesland; it is
                // capped against half the PV premium.
                zuschuss = MathUtilsJN.roundDefault(input.getBBGGKV() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }
            else
            {
                zuschuss = MathUtilsJN.roundDefault(input.getSVBrutto() * SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland()));
            }

            decimal zuschussPKV = MathUtilsJN.roundDefault(input.getBeitragPV() / 2.0m);

            if (zuschussPKV < zuschuss)
            {
                this.output.setZuschussPV(zuschussPKV);
            }
            else
            {
                this.output.setZuschussPV(zuschuss);
            }
        }

        /// <summary>
        /// Negative KV or PV premiums throw a plain Exception; otherwise returns true.
        /// </summary>
        private bool validateInput()
        {
            if(input.getBeitragKV() < 0)
            {
                throw new Exception("BeitragKV < 0");
            }

            if(input.getBeitragPV() < 0)
            {
                throw new Exception("BeitragPV < 0");
            }

            return true;
        }
    }
}
