/*
 * Computes monthly sick pay from the input using the 2020 parameters. The daily gross is the lower
 * of 70% of the daily gross pay, capped at BBGGKV/30, and 90% of the daily net pay. PV, half of RV
 * and half of AV are deducted to get the daily net. Both daily values are multiplied by 30.
 * Private cases and cases without entitlement get zero.
 */
using System;

using Common_Base_Calc.Types.Enums;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2020
{
    public class CalculatorKrankengeld
    {
        private readonly IInputKrankengeld input;
        private readonly IOutputKrankengeld output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorKrankengeld(IInputKrankengeld input1, IOutputKrankengeld output1)
        {
            this.input = input1;
            this.output = output1;
            this.kernparameter = KernparameterSV.getKernparameter(2020);
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                decimal sBruttoKrankengeld = 0m;
                decimal sNettoKrankengeld = 0m;

                if (!this.input.isIstPrivat() && this.input.isIstAnspruchKrankengeld())
                {
                    decimal brutto;
                    // For example, SVBrutto 3000 gives 100 per day and a net of 2100 gives 70 per
                    // day. That makes check1 70 and check2 63, so 63 is used.
                    if (kernparameter.getBBGGKV() > this.input.getSVBrutto())
                    {
                        brutto = MathUtilsJN.roundDefault(this.input.getSVBrutto() / 30m);
                    }
                    else
                    {
                        brutto = MathUtilsJN.roundDefault(kernparameter.getBBGGKV() / 30m);
                    }

                    decimal nettoEHL = MathUtilsJN.roundDefault(this.input.getNettogehalt() / 30);
                    decimal check1 = MathUtilsJN.roundDefault(brutto * 0.7m);
                    decimal check2 = MathUtilsJN.roundDefault(nettoEHL * 0.9m);

                    sBruttoKrankengeld = Math.Min(check1, check2);

                    //SV bestimmen
                    decimal sv_pv = MathUtilsJN.roundDefault(sBruttoKrankengeld * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                    if (this.input.isPflegezuschlag())
                    {
                        // The childless surcharge is only added when isPflegezuschlag is set.
                        sv_pv += MathUtilsJN.roundDefault(sBruttoKrankengeld * kernparameter.getBeitragssatzPVZusatzkinderlos());
                    }

                    decimal sv_rv = MathUtilsJN.roundDefault(sBruttoKrankengeld * (kernparameter.getBeitragssatzRV() / 2.0m)); 
                    decimal sv_av = MathUtilsJN.roundDefault(sBruttoKrankengeld * (kernparameter.getBeitragssatzAV() / 2.0m));

                    // Netto bestimmen aus brutto geldsatz - sozialversicherung
                    sNettoKrankengeld = sBruttoKrankengeld - sv_pv - sv_rv - sv_av;
                }

                // The daily values are already rounded before being multiplied by 30, so the
                // monthly totals are multiples of the rounded daily amounts.
                this.output.setBruttoKrankengeld(sBruttoKrankengeld * 30);
                this.output.setNettoKrankengeld(sNettoKrankengeld * 30);
            }
        }

        /// <summary>
        /// Always returns true.
        /// </summary>
        private bool validateInput()
        {
            return true;
        }
    }
}
