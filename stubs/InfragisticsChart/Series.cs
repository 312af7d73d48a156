// Stand-in for the Infragistics UltraChart data series: holders of the points the project adds.
using System.Collections.Generic;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Data.Series
{
    public class NumericDataPoint
    {
        public double Value { get; set; }
        public string Label { get; set; }
    }

    public class NumericSeries
    {
        public string Key { get; set; }
        public List<NumericDataPoint> Points { get; } = new List<NumericDataPoint>();
        public List<PaintElement> PEs { get; } = new List<PaintElement>();
    }

    public class SeriesCollection : List<NumericSeries>
    {
    }
}
