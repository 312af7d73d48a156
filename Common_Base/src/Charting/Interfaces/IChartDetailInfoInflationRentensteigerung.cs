/*
 * Two-bar chart contract: a caption, two decimal key/value pair lists, a name for each bar list in
 * the same order, and an x-axis text.
 */
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;

namespace Common_Base.Charting.Interfaces {
    public interface IChartDetailInfoInflationRentensteigerung {
        void setData(string chartCaption, IListJN<KeyValuePair<decimal, decimal>> valuesBar1, IListJN<KeyValuePair<decimal, decimal>> valuesBar2, string nameBar1, string nameBar2, string textXAxes);
    }
}
