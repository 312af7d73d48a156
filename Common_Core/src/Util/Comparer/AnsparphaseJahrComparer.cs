/*
 * Orders Ansparphase objects by getEinzahlungsjahr for IComparerJN-based sorting. Nulls are placed
 * first in ascending order and last in any other direction.
 */
namespace Common_Core.Util.Comparer {
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Data.Interfaces;
    using EvraRia.Util;


    public class AnsparphaseJahrComparer : IComparerJN<Ansparphase> {
        private readonly SortDirection sortDirection;

        /// <summary>
        /// Leaves sortDirection at the enum's default value; any direction other than Ascending
        /// takes the descending branches.
        /// </summary>
        public AnsparphaseJahrComparer() {
        }

        public AnsparphaseJahrComparer(SortDirection direction) {
            sortDirection = direction;
        }

        public int compare(Ansparphase itemX, Ansparphase itemY) {
            if (itemX == null && itemY == null) {
                return 0;
            } else if (itemX == null && itemY != null) {
                if (sortDirection == SortDirection.Ascending) {
                    return -1;
                } else {
                    return 1;
                }
            } else if (itemX != null && itemY == null) {
                if (sortDirection == SortDirection.Ascending) {
                    return 1;
                } else {
                    return -1;
                }
            } else {
                if (sortDirection == SortDirection.Ascending) {
                    return IntegerUtilJN.compare(itemX.getEinzahlungsjahr(), itemY.getEinzahlungsjahr());
                } else {
                    // Swapping the arguments reverses the order: with years 2020 and 2025 the
                    // result is positive, so the 2025 entry comes first.
                    return IntegerUtilJN.compare(itemY.getEinzahlungsjahr(), itemX.getEinzahlungsjahr());
                }
            }
        }
    }
}
