/*
 * Reduces marital status and whether there are children to one of four FamilienstandKinder values.
 */
namespace Common_Core.Util {
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Kundendaten;

    public class FamilienstandKinderHelper {

        /// <summary>
        /// Reads both flags from the Kunde, which therefore must not be null.
        /// </summary>
        public static FamilienstandKinder getFamilienstandKinder(Kunde kunde) {
            return getFamilienstandKinder(kunde.isVerheiratet(), kunde.isHatKinder());
        }

        /// <summary>
        /// Married with children gives VERH_MK, married without children VERH_OK, unmarried with
        /// children UNVERH_MK, and unmarried without children UNVERH_OK.
        /// </summary>
        public static FamilienstandKinder getFamilienstandKinder(bool verheiratet, bool hatKinder) {
            if (verheiratet) {
                if (hatKinder) {
                    return FamilienstandKinder.VERH_MK;
                } else {
                    return FamilienstandKinder.VERH_OK;
                }
            } else {
                if (hatKinder) {
                    return FamilienstandKinder.UNVERH_MK;
                } else {
                    return FamilienstandKinder.UNVERH_OK;
                }
            }
        }
    }
}
