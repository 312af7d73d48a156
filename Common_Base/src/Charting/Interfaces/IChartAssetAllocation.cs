/*
 * Chart contract fed four lists of decimal key/value pairs plus one separate key/value pair, all
 * passed together in a single setData call.
 */
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAssetAllocation {
        void setData(IListJN<KeyValuePair<decimal, decimal>> lstRk1, IListJN<KeyValuePair<decimal, decimal>> lstRk2, IListJN<KeyValuePair<decimal, decimal>> lstRk3, IListJN<KeyValuePair<decimal, decimal>> lstRk4, KeyValuePair<decimal, decimal> value);
    }
}
