// Stand-in for the Steema TeeChart series types: they hold the points, titles and colours the project gives them.
using System;
using System.Collections.Generic;
using System.Drawing;
using Steema.TeeChart.Drawing;

namespace Steema.TeeChart.Styles
{
    public enum MultiBars { None, Side, Stacked, Stacked100, SideAll, SelfStack }
    public enum MarksStyles { Value, Percent, Label, LabelPercent, LabelValue }

    public class MarksCallout
    {
        public bool Draw3D { get; set; }
        public int Length { get; set; }
    }

    public class SeriesMarks
    {
        public bool Visible { get; set; } = true;
        public MarksStyles Style { get; set; }
        public ChartFont Font { get; } = new ChartFont();
        public bool Transparent { get; set; }
        public ChartPen Arrow { get; } = new ChartPen();
        public MarksCallout Callout { get; } = new MarksCallout();
    }

    /// <summary>
    /// Value builds a new array on each read, so writing its elements leaves the points unchanged;
    /// in TeeChart, Value is the list's own array, and writing an element changes the point.
    /// </summary>
    public class ValueList
    {
        internal readonly List<double> Items = new List<double>();
        public double[] Value { get { return Items.ToArray(); } }
        internal int Count { get { return Items.Count; } }
        internal double this[int index] { get { return Items[index]; } }
    }

    /// <summary>
    /// A point in this stub carries only its colour, read from and written to the series' colour
    /// list at that index; a TeeChart point also gives its X, Y and label.
    /// </summary>
    public class SeriesPoint
    {
        private readonly Series series;
        private readonly int index;

        internal SeriesPoint(Series series, int index)
        {
            this.series = series;
            this.index = index;
        }

        public Color Color
        {
            get { return series.PointColors[index]; }
            set { series.PointColors[index] = value; }
        }
    }

    public abstract class Series
    {
        internal readonly List<string> PointLabels = new List<string>();
        internal readonly List<Color> PointColors = new List<Color>();

        public string Title { get; set; }
        public string ValueFormat { get; set; } = "#,##0.###";
        public bool UsePatterns { get; set; }
        public ChartBrush Brush { get; } = new ChartBrush();
        public SeriesMarks Marks { get; } = new SeriesMarks();
        internal ValueList XValues { get; } = new ValueList();
        public ValueList YValues { get; } = new ValueList();
        public bool ShowInLegend { get; set; } = true;

        public Color Color
        {
            get { return Brush.Color; }
            set { Brush.Color = value; }
        }

        internal int Count { get { return YValues.Count; } }

        internal Chart Chart { get; set; }

        public event EventHandler MouseEnter;
        public event EventHandler MouseLeave;

        internal void OnMouseEnter() { MouseEnter?.Invoke(this, EventArgs.Empty); }
        internal void OnMouseLeave() { MouseLeave?.Invoke(this, EventArgs.Empty); }

        /// <summary>Index of this series' point at a place of the chart window, or -1.</summary>
        public int Clicked(Point p)
        {
            int index;
            return Chart != null && Chart.SeriesAt(p, out index) == this ? index : -1;
        }

        public int Add(double x, double y, string text, Color color)
        {
            XValues.Items.Add(x);
            YValues.Items.Add(y);
            PointLabels.Add(text);
            PointColors.Add(color);
            return Count - 1;
        }

        public int Add(double x, double y, string text) { return Add(x, y, text, Color.Empty); }
        public int Add(double x, double y, Color color) { return Add(x, y, null, color); }
        public int Add(double x, double y) { return Add(x, y, null, Color.Empty); }
        public int Add(double y, string text, Color color) { return Add(Count, y, text, color); }
        public int Add(decimal y, string text, Color color) { return Add(Count, (double)y, text, color); }
        public int Add(double y, string text) { return Add(Count, y, text, Color.Empty); }
        public int Add(double y) { return Add(Count, y, null, Color.Empty); }

        /// <summary>A point of the series, to read or change its colour.</summary>
        public SeriesPoint this[int index] { get { return new SeriesPoint(this, index); } }

    }

    public class Bar : Series
    {
        public MultiBars MultiBar { get; set; }
        public int StackGroup { get; set; }
        public int BarWidthPercent { get; set; } = 70;
        public int OffsetPercent { get; set; }
        public int DepthPercent { get; set; } = 100;
    }

    public class HorizBar : Bar
    {
    }

    public class Line : Series
    {
        public ChartPen LinePen { get; } = new ChartPen();
    }

    public class FastLine : Line
    {
    }

    public class Area : Line
    {
    }

    public class Pie : Series
    {
        public List<int> ExplodedSlice { get; } = new List<int>();
        public string PercentFormat { get; set; } = "##0.## %";
        public int AngleSize { get; set; } = 360;
        public bool Circled { get; set; }
    }

    /// <summary>A pie with a hole; drawn as a pie.</summary>
    public class Donut : Pie
    {
    }
}
