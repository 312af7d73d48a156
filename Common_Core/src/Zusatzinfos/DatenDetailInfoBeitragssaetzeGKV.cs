/*
 * Supplies a fixed table of two decimal rates per year from 1997 to 2019. The table is built once
 * in the constructor and exposed as a single list of nested key-value pairs. The outer key is the
 * year and the inner pair holds the two rates. Callers read it through getListGKVValues, which
 * returns the stored list itself, so all users of one instance share the same entries.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoBeitragssaetzeGKV
    {
        /// <summary>
        /// The element shape is KeyValuePairJN&lt;year, KeyValuePairJN&lt;first rate, second
        /// rate&gt;&gt;. The field initializer runs before the constructor body, so initList can
        /// already add through the getter.
        /// </summary>
        private readonly IListJN<KeyValuePairJN<int, 
                                KeyValuePairJN<decimal, decimal>>> listGKVValues = new ListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>>();

        public DatenDetailInfoBeitragssaetzeGKV()
        {
            initList();
        }

        /// <summary>
        /// Adds 23 consecutive years with no gaps and no repeated year. In every row the second
        /// rate exceeds the first: by 0.017 up to 2007 (0.153 - 0.136), by 0.02 from 2008 to 2012,
        /// and by 0.033 in 2019 (0.188 - 0.155). The M suffix makes every rate an exact decimal
        /// value rather than a binary floating-point one.
        /// </summary>
        private void initList()
        {
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(1997, new KeyValuePairJN<decimal, decimal>(0.136M, 0.153M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(1998, new KeyValuePairJN<decimal, decimal>(0.136M, 0.153M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(1999, new KeyValuePairJN<decimal, decimal>(0.136M, 0.153M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2000, new KeyValuePairJN<decimal, decimal>(0.136M, 0.153M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2001, new KeyValuePairJN<decimal, decimal>(0.136M, 0.153M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2002, new KeyValuePairJN<decimal, decimal>(0.140M, 0.157M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2003, new KeyValuePairJN<decimal, decimal>(0.143M, 0.160M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2004, new KeyValuePairJN<decimal, decimal>(0.142M, 0.159M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2005, new KeyValuePairJN<decimal, decimal>(0.142M, 0.159M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2006, new KeyValuePairJN<decimal, decimal>(0.142M, 0.159M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2007, new KeyValuePairJN<decimal, decimal>(0.148M, 0.165M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2008, new KeyValuePairJN<decimal, decimal>(0.149M, 0.169M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2009, new KeyValuePairJN<decimal, decimal>(0.149M, 0.169M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2010, new KeyValuePairJN<decimal, decimal>(0.149M, 0.169M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2011, new KeyValuePairJN<decimal, decimal>(0.155M, 0.175M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2012, new KeyValuePairJN<decimal, decimal>(0.155M, 0.175M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2013, new KeyValuePairJN<decimal, decimal>(0.155M, 0.176M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2014, new KeyValuePairJN<decimal, decimal>(0.155M, 0.176M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2015, new KeyValuePairJN<decimal, decimal>(0.155M, 0.179M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2016, new KeyValuePairJN<decimal, decimal>(0.157M, 0.183M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2017, new KeyValuePairJN<decimal, decimal>(0.157M, 0.183M)));
            // The 2018 second rate has four decimal places (0.1815), while all others have three,
            // so formatting to three places rounds only this value.
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2018, new KeyValuePairJN<decimal, decimal>(0.156M, 0.1815M)));
            getListGKVValues().add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2019, new KeyValuePairJN<decimal, decimal>(0.155M, 0.188M)));
           
        }

        /// <summary>
        /// Returns the live list rather than a copy. Adding entries through it changes the table
        /// for every later reader of this instance.
        /// </summary>
        public IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> getListGKVValues()
        {
            return listGKVValues;
        }
    }
}
