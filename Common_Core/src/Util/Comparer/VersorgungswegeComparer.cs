/*
 * Orders VersorgungswegBestand entries by getFaellig and, when those are equal, by getBezeichnung.
 * Nulls are placed as in the other comparers: first when ascending, last in any other direction.
 */
namespace Common_Core.Util.Comparer {
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Personendaten.Versorgungssituation;
    using EvraRia.Data.Interfaces;
    using EvraRia.Util;


    public class VersorgungswegeComparer : IComparerJN<VersorgungswegBestand> {
        private readonly SortDirection sortDirection;

        /// <summary>
        /// Leaves sortDirection at the enum's default value; any direction other than Ascending
        /// takes the descending branches.
        /// </summary>
        public VersorgungswegeComparer() {
        }

        public VersorgungswegeComparer(SortDirection direction) {
            sortDirection = direction;
        }

        public int compare(VersorgungswegBestand itemX, VersorgungswegBestand itemY) {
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
                    int result = IntegerUtilJN.compare(itemX.getFaellig(), itemY.getFaellig());
                    if (result == 0) {
                        return StringUtilJN.compare(itemX.getBezeichnung(), itemY.getBezeichnung());
                    } else {
                        return result;
                    }
                } else {
                    // Ties on getFaellig fall back to getBezeichnung in ascending text order in
                    // both directions; only the getFaellig order is reversed, so values 2030 and
                    // 2025 put the 2030 entry first.
                    if (IntegerUtilJN.compare(itemX.getFaellig(), itemY.getFaellig()) == 0) {
                        return StringUtilJN.compare(itemX.getBezeichnung(), itemY.getBezeichnung());
                    } else {
                        return IntegerUtilJN.compare(itemY.getFaellig(), itemX.getFaellig());
                    }
                }
            }
        }
    }
}
