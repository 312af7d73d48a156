/*
 * Orders navigation entries by ascending index value.
 */
using System.Collections.Generic;

using EvraRia.Data.Interfaces;
using EvraRia.Util;

using Common_Base.Config.Entities.Types;

namespace Common_Base.Config.Entities.Comparer
{
    public class NavigationEntryComparer : IComparerJN<NavigationEntry>
    {
        public int compare(NavigationEntry x, NavigationEntry y)
        {
            // Only getIndex is compared, so entries with equal indexes count as equal.
            return IntegerUtilJN.compare(x.getIndex(), y.getIndex());
        }
    }
}
