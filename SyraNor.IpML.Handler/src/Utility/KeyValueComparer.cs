/*
 * Equality comparer that treats two KeyValue instances as equal when their id values match,
 * ignoring every other member, so hashed collections and distinct-style lookups collapse entries
 * that share an id.
 */
using System.Collections.Generic;
using SyraNor.IpML.Domain;

namespace SyraNor.IpML.Handler.Utility
{
    class KeyValueComparer : IEqualityComparer<KeyValue>
    {
        public bool Equals(KeyValue x, KeyValue y)
        {
            if (ReferenceEquals(x, y))
            {
                return true;
            }

            if (ReferenceEquals(x, null) || ReferenceEquals(y, null))
            {
                return false;
            }

            return x.id == y.id;
        }

        public int GetHashCode(KeyValue kv)
        {
            if (ReferenceEquals(kv, null))
            {
                return 0;
            }

            // A null id hashes to 0, the same value returned for a null instance.
            var hashNameId = kv.id == null ? 0 : kv.id.GetHashCode();

            return hashNameId;
        }
    }
}
