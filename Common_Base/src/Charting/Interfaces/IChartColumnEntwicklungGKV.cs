/*
 * Column chart contract fed one list of decimal key/value pairs, named as contribution rates.
 */
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;

namespace Common_Base.Charting.Interfaces {
    public interface IChartColumnEntwicklungGKV {
        void setData(IListJN<KeyValuePair<decimal, decimal>> listeBeitragssaetze);
    }
}
