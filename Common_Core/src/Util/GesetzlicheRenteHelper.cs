/*
 * Decides whether statutory pension insurance applies to a person. This is so only when the person
 * is in one of three self-employed or otherwise non-mandatory groups and also has the
 * Pflichtversorgung EWERBSMAESSIG_TAETIG.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Util
{
    public class GesetzlicheRenteHelper
    {
        public static bool isGesetzlicheRenteMandatory(IPerson person)
        {
            if (person.getBerufsgruppe() == Berufsgruppe.SELBSTAENDIG_ANDERE
                || person.getBerufsgruppe() == Berufsgruppe.SELBSTAENDIG_IN_LANDWIRTSCHAFT
                || person.getBerufsgruppe() == Berufsgruppe.ANDERE_NICHT_PFLICHTVERSICHERT)
            {
                if (person.getPflichtversorgung() == Pflichtversorgung.EWERBSMAESSIG_TAETIG)
                {
                    return true;
                }
            }

            // Every other Berufsgruppe, and these groups with any other Pflichtversorgung, give
            // false.
            return false;
        }
    }
}
