/*
 * Static helpers that compute a reduced Gleitzone gross and split a Pflegeversicherung rate into
 * employer and employee parts.
 */
using EvraRia.Util;

namespace ZaldeNor.Sozialversicherung.SV2015
{
    public class SV_Tools
    {
        public static decimal getGleitzonenEntgelt(Input.Base.IInputSV input, Input.Base.IKernparameterSV kernparameter)
        {
            // Only a gross above Minijobgrenze and up to Midijobgrenze is transformed, along a
            // line from factor times Minijobgrenze to Midijobgrenze. For example, limits of 400
            // and 800 with factor 0.5 give a slope of 1.5, so a gross of 600 becomes 200 + 300 =
            // 500.
            if (input.getSVBrutto() <= kernparameter.getMidijobgrenze() && input.getSVBrutto() > kernparameter.getMinijobgrenze())
            {
                return MathUtilsJN.roundDefault((kernparameter.getGleitzonenfaktor() * kernparameter.getMinijobgrenze()) + ((kernparameter.getMidijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze())) - (kernparameter.getMinijobgrenze() / (kernparameter.getMidijobgrenze() - kernparameter.getMinijobgrenze()) * kernparameter.getGleitzonenfaktor())) * (input.getSVBrutto() - kernparameter.getMinijobgrenze()));
            }
            return input.getSVBrutto();
        }

        /// <summary>
        /// In SACHSEN the employer rate is halved after subtracting 0.01; everywhere else,
        /// including a null Bundesland, it is an even half.
        /// </summary>
        public static decimal getBeitragssatzPflegeAG(decimal beitragsatz, Common_Base_Calc.Types.Enums.Bundesland? bundesland)
        {
            if (bundesland == Common_Base_Calc.Types.Enums.Bundesland.SACHSEN)
            {
                return (beitragsatz - 0.01M) / 2;
            }
            return beitragsatz / 2;
        }

        /// <summary>
        /// The employee takes what remains of the rate, so both parts add up to the full rate; for
        /// SACHSEN, 0.03 gives 0.01 for the employer and 0.02 for the employee.
        /// </summary>
        public static decimal getBeitragssatzPflegeAN(decimal beitragsatz, Common_Base_Calc.Types.Enums.Bundesland? bundesland)
        {
            if (bundesland == Common_Base_Calc.Types.Enums.Bundesland.SACHSEN)
            {
                return (beitragsatz - ((beitragsatz - 0.01M) / 2));
            }
            return beitragsatz / 2;
        }
    }
}
