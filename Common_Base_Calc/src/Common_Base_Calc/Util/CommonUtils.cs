/*
 * Two static helpers that map nullable enum values to a result, and both give a defined answer for
 * null.
 */
namespace Common_Base_Calc.Util
{
    using Common_Base_Calc.Types.Enums;

    public class CommonUtils
    {
        /// <summary>
        /// INTERESSENT maps to PARTNER, and every other input maps to INTERESSENT, including
        /// PARTNER, any further VIPA member and null.
        /// </summary>
        public static VIPA invert(VIPA? vipa)
        {
            if (vipa == VIPA.INTERESSENT)
            {
                return VIPA.PARTNER;
            }
            else
            {
                return VIPA.INTERESSENT;
            }
        }

        /// <summary>
        /// Returns true only for the six listed members, so null and every other Bundesland give
        /// false.
        /// </summary>
        public static bool isNeuesBundesland(Bundesland? bundesland)
        {
            if (bundesland != Bundesland.Brandenburg && bundesland != Bundesland.MecklenburgVorpommern && bundesland != Bundesland.Sachsen && bundesland != Bundesland.SachsenAnhalt && bundesland != Bundesland.Thueringen && bundesland != Bundesland.BerlinOst)
            {
                return false;
            }
            return true;
        }
    }
}
