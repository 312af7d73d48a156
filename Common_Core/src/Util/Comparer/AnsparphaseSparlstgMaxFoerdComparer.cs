/*
 * Orders Ansparphase objects by getSparleistungMaximalFoerderbar for IComparerJN-based sorting.
 * Nulls are placed first in ascending order and last in any other direction.
 */
namespace Common_Core.Util.Comparer {
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Data.Interfaces;
    using EvraRia.Util;

    public class AnsparphaseSparlstgMaxFoerdComparer : IComparerJN<Ansparphase> {
        private readonly SortDirection sortDirection;

        /// <summary>
        /// Leaves sortDirection at the enum's default value; any direction other than Ascending
        /// takes the descending branches.
        /// </summary>
        public AnsparphaseSparlstgMaxFoerdComparer() {
        }

        public AnsparphaseSparlstgMaxFoerdComparer(SortDirection direction) {
            sortDirection = direction;
        }

        public int compare(Ansparphase itemX, Ansparphase itemY) {
            // Two nulls compare equal; a single null sorts before a non-null in ascending order
            // and after it otherwise.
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
                    return DecimalUtilJN.compare(itemX.getSparleistungMaximalFoerderbar(), itemY.getSparleistungMaximalFoerderbar());
                } else {
                    // Swapping the arguments reverses the order: amounts 500 and 1200 give a
                    // positive result, so the 1200 entry comes first.
                    return DecimalUtilJN.compare(itemY.getSparleistungMaximalFoerderbar(), itemX.getSparleistungMaximalFoerderbar());
                }
            }
        }
    }
}
