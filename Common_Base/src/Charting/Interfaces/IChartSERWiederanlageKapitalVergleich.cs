/*
 * Chart contract taking two lists of decimal key/value pairs, named for reinvested and remaining
 * capital, in one call.
 */
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;

namespace Common_Base.Charting.Interfaces {
    public interface IChartSERWiederanlageKapitalVergleich {
        void setData(IListJN<KeyValuePair<decimal, decimal>> listeWiederanlage, IListJN<KeyValuePair<decimal, decimal>> listeVerbleibende);
    }
}
