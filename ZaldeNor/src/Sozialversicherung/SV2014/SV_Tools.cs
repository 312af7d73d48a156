/*
 * Provides static 2014 helpers: the reduced contribution base in the transition zone above the
 * minijob limit, and the employer and employee shares of the care rate. Saxony splits the care
 * rate differently, and the employee share can include the childless surcharge.
 */
using ZaldeNor.Sozialversicherung.Input.Base;

using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2014
{
    public class SV_Tools
    {
        public static decimal getGleitzonenEntgelt(IInputSV input, IKernparameterSV kernparameter)
        {
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                var gzF = kernparameter.getGleitzonenfaktor();
                // The result runs in a straight line from factor*G at the minijob limit G to M at
                // the midijob limit; G 400, M 800, factor 0.5 and gross 600 give 200 + 1.5*200 =
                // 500.
                return MathUtilsJN.roundDefault(gzF * kernparameter.getMinijobgrenze() +
                                        (kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze())
                                        - kernparameter.getMinijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) * gzF)
                                        * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));
            }
            return input.getSVBrutto();
        }

        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Bundesland? bundesland)
        {
            // In Saxony the employer share is half of the rate less one point, so 0.03 gives 0.01.
            if (bundesland == Bundesland.SACHSEN)
            {
                return (beitragsatz - 0.01m)/2m;
            }

            return beitragsatz/2m;
        }

        /**
         * Berechnet den Pflegebeitragssatz, der vom Arbeitnehmer zu bezahlen ist.
         * 
         * @param beitragsatz
         * @param bundesland
         * @return
         */
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Bundesland? bundesland, 
            bool isPflegezuschlag, decimal beitragssatzPVZusatzkinderlos)
        {
            decimal beitragssatzPv;
            if(bundesland == Bundesland.SACHSEN)
            {
                // The employee takes the rest, so both shares still add up to the full rate; 0.03
                // leaves 0.02 here.
                beitragssatzPv = beitragsatz - (beitragsatz - 0.01m)/2m;
            }
            else
            {
                beitragssatzPv = beitragsatz/2m;
            }
            // The childless surcharge falls on the employee alone.
            if (isPflegezuschlag)
            {
                beitragssatzPv += beitragssatzPVZusatzkinderlos;
            }
            return beitragssatzPv;
        }
    }
}
