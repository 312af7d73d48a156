/*
 * Stateless helpers used by the 2019 and 2020 calculators. They compute the reduced
 * transition-zone base, the employer/employee split of the care-insurance rate, and the
 * contribution owed on a minimum assessment base.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2019
{
    public class SV_Tools
    {

        public static Decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {
            // Applies only when the gross is above the mini-job limit G and at or below the
            // midi-job limit M. With factor F the result is F*G + (M/(M-G) - G/(M-G)*F)*(gross-G),
            // a straight line from F*G at G up to exactly M at M. For example, with G=400, M=1200
            // and F=0.5 the slope is 1.5-0.25=1.25, so a gross of 800 gives 200+1.25*400=700.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                Decimal gleitzonenEntgelt = MathUtilsJN.roundDefault(kernparameter.getGleitzonenfaktor() * kernparameter.getMinijobgrenze()
                                                                     + (kernparameter.getMidijobgrenze()
                                                                        / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze())
                                                                        - kernparameter.getMinijobgrenze()
                                                                        / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze())
                                                                        * kernparameter.getGleitzonenfaktor())
                                                                     * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));

                return gleitzonenEntgelt;
            }
            else
            {
                return input.getSVBrutto();
            }
        }

        public static Decimal getBeitragssatzPflegeAG(Decimal beitragsatz, Bundesland? bundesland)
        {
            // In Saxony, 0.01 of the rate is taken off the employer half and carried by the
            // employee. For example, a rate of 0.03 gives the employer 0.01 and (in
            // getBeitragssatzPflegeAN) the employee 0.02. Both halves always sum to the full rate,
            // and a null Bundesland takes the even split.
            if (Bundesland.SACHSEN == bundesland)
            {
                return (beitragsatz - new Decimal(0.01)) / 2;
            }
            else
            {
                return beitragsatz / 2;
            }
        }

        public static Decimal getBeitragssatzPflegeAN(Decimal beitragsatz, Bundesland? bundesland)
        {
            Decimal result;
            if (Bundesland.SACHSEN == bundesland)
            {
                result = beitragsatz - (beitragsatz - new Decimal(0.01)) / 2;
            }
            else
            {
                result = beitragsatz / 2;
            }

            return result;
        }

        public static Decimal getBeitragMBG(Decimal beitragssatzGesamt, Decimal mBG_GKVAllgemein, IInputGKVPV input)
        {
            Decimal beitragMBG;

            Decimal mbgGKV = mBG_GKVAllgemein;
            // Yearly income from all listed sources is compared with the minimum base, and only
            // the shortfall is charged. For example, a base of 1000, income of 600 and a rate of
            // 0.15 give 60.00; income at or above the base gives 0.
            Decimal mbgJahr = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK() + input.getArbeitseinkommen()
                              + input.getSonstige();

            if (mbgJahr >= mbgGKV)
            {
                beitragMBG = new Decimal(0);
            }
            else
            {
                Decimal mbgRest = mbgGKV - mbgJahr;
                beitragMBG = mbgRest * beitragssatzGesamt;
            }

            return MathUtilsJN.round(beitragMBG, 2);
        }
    }
}
