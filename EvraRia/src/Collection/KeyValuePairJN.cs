/*
 * Holds one mutable key and value pair; the get and set methods and the Key and Value properties
 * read and write the same two fields, so the two styles can be mixed freely.
 */
namespace EvraRia.Collection
{
    public class KeyValuePairJN<K, V>
    {

        private K key;

        private V value;

        public KeyValuePairJN(K key, V value)
        {

            this.key = key;
            this.value = value;
        }

        /// <summary>
        /// Leaves key and value at their type defaults, null for reference types, until they are
        /// set.
        /// </summary>
        public KeyValuePairJN()
        {

        }

        public K getKey()
        {

            return key;
        }

        public V getValue()
        {

            return value;
        }

        public void setKey(K key)
        {

            this.key = key;
        }

        public void setValue(V value)
        {

            this.value = value;
        }

        public K Key
        {
            get
            {
                return key;
            }
            set
            {
                key = value;
            }
        }

        public V Value
        {
            get
            {
                return value;
            }
            set
            {
                this.value = value;
            }
        }
    }
}
