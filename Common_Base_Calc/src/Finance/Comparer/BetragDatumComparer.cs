/*
 * Orders BetragDatum items by getBetragswert alone; no date or other field breaks ties, so equal
 * amounts compare as 0. The direction is fixed when the comparer is built, and the default
 * constructor picks ASCENDING. Null items sort before non-null items when ascending and after them
 * when descending, and two nulls compare equal.
 */
namespace Common_Base_Calc.Types.Finance.Comparer
{
    using Common_Base_Calc.Types.Enums;
    using EvraRia.Data.Interfaces;

    public class BetragDatumComparer : IComparerJN<BetragDatum>
    {
        /// <summary>
        /// Read-only after construction, so one instance always sorts in one direction.
        /// </summary>
        private readonly SortDirection sortDirection;

        public BetragDatumComparer()
        {
            this.sortDirection = SortDirection.ASCENDING;
        }
        public BetragDatumComparer(SortDirection sortDirection)
        {
            this.sortDirection = sortDirection;
        }
        public int compare(BetragDatum itemX, BetragDatum itemY)
        {
            if (itemX == null && itemY == null)
            {
                return 0;
            }
            if (itemX == null && itemY != null)
            {
                // With x null and y not null, ascending gives -1, so the null comes first;
                // descending gives 1, so it comes last.
                return this.sortDirection == SortDirection.ASCENDING ? -1 : 1;
            }
            if (itemX != null && itemY == null)
            {
                return this.sortDirection == SortDirection.ASCENDING ? 1 : -1;
            }
            if (this.sortDirection == SortDirection.ASCENDING)
            {
                if (itemX.getBetragswert() > itemY.getBetragswert())
                {
                    return 1;
                }
                if (itemX.getBetragswert() == itemY.getBetragswert())
                {
                    return 0;
                }
                return -1;
            }
            // Descending swaps the operands of the ascending test, so for amounts 5 and 3 this
            // returns -1 and the larger value comes first.
            if (itemY.getBetragswert() > itemX.getBetragswert())
            {
                return 1;
            }
            if (itemY.getBetragswert() == itemX.getBetragswert())
            {
                return 0;
            }
            return -1;
        }
    }
}
