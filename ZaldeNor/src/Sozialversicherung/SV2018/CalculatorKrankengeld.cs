/*
 * Computes monthly gross and net sickness benefit (Krankengeld) for a statutory member with an
 * entitlement; private insurance or no entitlement gives 0 for both. The work is done on daily
 * amounts, each monthly figure divided by 30. Gross benefit is the lower of 70% of the capped
 * gross daily pay and 90% of the net daily pay. Net benefit deducts the employee PV share plus the
 * childless surcharge when it applies, half the RV rate and half the AV rate. Both results are
 * scaled back by 30.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using EvraRia.Util;
using System;
using System.Linq;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class CalculatorKrankengeld
    {
        private readonly IInputKrankengeld input;
        private readonly IOutputKrankengeld output;
        private readonly IKernparameterSV kernparameter;

        public CalculatorKrankengeld(IInputKrankengeld input1, IOutputKrankengeld output1) 
        { 
            input = input1; 
            output = output1;
            kernparameter = KernparameterSV.getKernparameter(2018);
        }
        public void calculate()
        {
            if (validateInput())
            {
                decimal nettoKrankengeld = 0;
                decimal bruttoKrankengeld = 0;

                if (!input.isIstPrivat())
                {
                    if (input.isIstAnspruchKrankengeld())
                    {
                        decimal beitragsbemessungsgrenzeTag;
                        // Gross pay is capped at the BBGGKV before the daily split. For example,
                        // SVBrutto 3000 gives 100 a day, and net 2100 gives 70 a day. That makes
                        // variante1 70 and variante2 63, so the gross benefit is 63 a day, or 1890
                        // a month.
                        if (kernparameter.getBBGGKV() > input.getSVBrutto())
                        {
                            beitragsbemessungsgrenzeTag = MathUtilsJN.roundDefault(input.getSVBrutto()/30);
                        }
                        else
                        {
                            beitragsbemessungsgrenzeTag = MathUtilsJN.roundDefault(kernparameter.getBBGGKV()/30);
                        }
                        decimal nettoTag = MathUtilsJN.roundDefault(input.getNettogehalt()/30);
                        decimal variante1 = MathUtilsJN.roundDefault(beitragsbemessungsgrenzeTag * 0.7m);
                        decimal variante2 = MathUtilsJN.roundDefault(nettoTag * 0.9m);

                        // Bruttokrankengeld
                        bruttoKrankengeld = Math.Min(variante1, variante2);

                        // Abzug von Sozialabgaben
                        decimal abzugPV = MathUtilsJN.roundDefault(bruttoKrankengeld * SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland()));
                        // The childless surcharge is added on top of the employee PV deduction.
                        if (input.isPflegezuschlag())
                        {
                            abzugPV = abzugPV + MathUtilsJN.roundDefault(bruttoKrankengeld * kernparameter.getBeitragssatzPVZusatzkinderlos());
                        }
                        decimal abzugRV = MathUtilsJN.roundDefault(bruttoKrankengeld * (kernparameter.getBeitragssatzRV()/2));
                        decimal abzugAV = MathUtilsJN.roundDefault(bruttoKrankengeld * (kernparameter.getBeitragssatzAV()/2));

                        // Nettokrankengeld
                        nettoKrankengeld = bruttoKrankengeld - abzugPV - abzugRV - abzugAV;
                    }
                } 
                // The daily amounts were rounded before this step, so the monthly values are 30
                // times a rounded daily figure.
                output.setBruttoKrankengeld(bruttoKrankengeld * 30);
                output.setNettoKrankengeld(nettoKrankengeld * 30);
            }
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
