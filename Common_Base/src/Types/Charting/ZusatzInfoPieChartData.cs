/*
 * Pairs a pie slice label with its numeric value. The parameterless constructor leaves the label
 * null and the value 0; the two-argument constructor stores both through the setters.
 */
using System;

namespace Common_Base.Types.Charting
{
    public class ZusatzInfoPieChartData
    {
        private String pieSlice;
        private Double sliceValue;

        public ZusatzInfoPieChartData()
        {
        }

        public ZusatzInfoPieChartData(String pieslice, Double slicevalue)
        {
            setPieSlice(pieslice);
            setSliceValue(slicevalue);
        }

        public void setPieSlice(String value)
        {
            pieSlice = value;
        }

        public String getPieSlice()
        {
            return pieSlice;
        }

        public void setSliceValue(Double value)
        {
            sliceValue = value;
        }

        public Double getSliceValue()
        {
            return sliceValue;
        }
    }
}
