/*
 * Computes a daily sickness benefit from the 2014 parameters and writes it back as 30-day amounts.
 * The gross daily wage is capped at the health contribution ceiling, and the net daily wage is
 * taken as given. The lower of 70% of the gross and 90% of the net becomes the benefit. Care,
 * pension and unemployment contributions on that benefit are then subtracted to give the net
 * figure. People who are privately insured or have no claim get zero for both outputs.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;

using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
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
            // The year is fixed when the object is built, so every calculate call uses the 2014
            // ceiling and rates.
            kernparameter = KernparameterSV.getKernparameter(2014);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal brutto = 0m;
                decimal netto = 0m;

                if (!input.isIstPrivat() && input.isIstAnspruchKrankengeld())
                {
                    decimal grosslohn = 0m;
                    if (kernparameter.getBBGGKV() > input.getSVBrutto())
                    {
                        grosslohn = MathUtilsJN.roundDefault(input.getSVBrutto()/30m);
                    }
                    else
                    {
                        grosslohn = MathUtilsJN.roundDefault(kernparameter.getBBGGKV()/30m);
                    }

                    var nettoLohn = MathUtilsJN.roundDefault(input.getNettogehalt()/30m);
                    var bruttoLeistung = MathUtilsJN.roundDefault(grosslohn*0.7m);
                    var nettoLeistung = MathUtilsJN.roundDefault(nettoLohn*0.9m);

                    // Example: SVBrutto 3000 and Nettogehalt 1800 give 70 from 100*0.7 and 54 from
                    // 60*0.9, so the benefit is 54 a day and 1620 as output.
                    brutto = Math.Min(bruttoLeistung, nettoLeistung);

                    // The benefit bears the full care rate (employee share plus employer share
                    // plus any childless surcharge), while pension and unemployment below take
                    // only half their rates.
                    var svaufAn = MathUtilsJN.roundDefault(brutto*(SV_Tools.getBeitragssatzPflegeAN(kernparameter.getBeitragssatzPV(), input.getBundesland(), input.isPflegezuschlag(), kernparameter.getBeitragssatzPVZusatzkinderlos()) + SV_Tools.getBeitragssatzPflegeAG(kernparameter.getBeitragssatzPV(), input.getBundesland())));
                    var svaufAnRV = MathUtilsJN.roundDefault(brutto*(kernparameter.getBeitragssatzRV()/2m));
                    var svaufAnAV = MathUtilsJN.roundDefault(brutto*(kernparameter.getBeitragssatzAV()/2m));

                    netto = brutto - svaufAn - svaufAnRV - svaufAnAV;
                }

                output.setBruttoKrankengeld(brutto*30m);
                output.setNettoKrankengeld(netto*30m);
            }
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
