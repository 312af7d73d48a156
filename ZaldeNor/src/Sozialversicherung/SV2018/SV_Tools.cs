/*
 * Static helpers shared by the 2018 and 2019 calculators. They compute the reduced earnings for
 * the band between the mini-job and midi-job limits, split the care insurance rate between
 * employer and employee, and charge a contribution on the shortfall of income below a minimum
 * base.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Sozialversicherung.SV2018
{
    public class SV_Tools
    {

        public static decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {

            // The band is open at the bottom and closed at the top. A gross equal to or below the
            // mini-job limit, or above the midi-job limit, is returned unchanged.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {

                // Linear from F times min at the lower limit to exactly the midi-job limit at the
                // upper one. With min 400, mid 1200 and F 0.75: 1200/800 = 1.5 and 400/800 times
                // 0.75 = 0.375, so a gross of 1200 gives 300 + 1.125 times 800 = 1200.
                return MathUtilsJN.roundDefault(kernparameter.getGleitzonenfaktor() * kernparameter.getMinijobgrenze()
                        + (kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) - kernparameter.getMinijobgrenze()
                        / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) * kernparameter.getGleitzonenfaktor())
                        * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));
            }
            return input.getSVBrutto();
        }

        /**
         * Leider ändert sich die Berechnung der PV bei einer reinen
         * PV-Berechnung, wenn man außerhalb von Sachsen ist.
         * @param bundesland
         * @return
         */
        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Bundesland? bundesland)
        {
            if (bundesland == Bundesland.Sachsen)
            {
                return (beitragsatz - 0.01M) / 2;
            }

            return beitragsatz / 2;
        }

        /**
         * Leider ändert sich die Berechnung der PV bei einer reinen
         * PV-Berechnung, wenn man außerhalb von Sachsen ist.
         * @param bundesland
         * @return
         */
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Bundesland? bundesland)
        {
            decimal beitragssatzAN;
            if (bundesland == Bundesland.Sachsen)
            {
                // The employee share is the remainder after the employer share from
                // getBeitragssatzPflegeAG, so the two always add up to beitragsatz. For 0.0305
                // this gives employer 0.01025 and employee 0.02025.
                beitragssatzAN = beitragsatz - ((beitragsatz - 0.01M) / 2M);
            }
            else
            {
                beitragssatzAN = beitragsatz / 2;
            }

            return beitragssatzAN;
        }

        public static decimal getBeitragMBG(decimal beitragssatzGesamt, decimal mBG_GKVAllgemein, IInputGKVPV input)
        {
            decimal beitragMBG;
            decimal mBG = mBG_GKVAllgemein;
            // All six income kinds count equally toward the minimum base.
            decimal einnahmen = input.getRente() + input.getRenteAusland() + input.getVBEZ() + input.getLAK()
                    + input.getArbeitseinkommen() + input.getSonstige();
            // Income at or above the minimum base owes nothing; below it, the shortfall is
            // charged. Base 1000, income 400 and rate 0.15 give 600 times 0.15 = 90.00, rounded to
            // two places.
            if (einnahmen >= mBG)
            {
                beitragMBG = 0;
            }
            else
            {
                decimal anrechenbar = mBG - einnahmen;
                beitragMBG = anrechenbar * beitragssatzGesamt;
            }
            return MathUtilsJN.round(beitragMBG, 2);
        }

    }
}
