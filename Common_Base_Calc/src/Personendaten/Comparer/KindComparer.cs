/*
 * Compares two children by birth date for sorting, with the direction fixed at construction.
 */
namespace Common_Base_Calc.Types.Personendaten.Comparer
{
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using EvraRia.Data.Interfaces;

    /// <summary>
    /// Orders children by birth date, the eldest first when ascending.
    /// </summary>
    public class KindComparer : IComparerJN<IKind>
    {
        private readonly SortDirection sortDirection;

        public KindComparer(SortDirection sortDirection)
        {
            this.sortDirection = sortDirection;
        }

        public int compare(IKind kindX, IKind kindY)
        {
            int result = kindX.getGeburtsdatum().compareTo(kindY.getGeburtsdatum());
            // Any direction other than ASCENDING negates the result, so descending puts the
            // youngest first; equal birth dates give 0 either way.
            return sortDirection == SortDirection.ASCENDING ? result : -result;
        }
    }
}
