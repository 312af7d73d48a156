// Stand-in for the Steema TeeChart chart parts (axes, legend, titles, walls, panel, aspect): plain holders of the settings.
using System.Collections.Generic;
using System.Drawing;
using Steema.TeeChart.Drawing;

namespace Steema.TeeChart
{
    public enum LegendAlignments { Left, Right, Top, Bottom }
    public enum LegendStyles { Auto, Series, Values, LastValues, Palette }
    public enum LegendTextStyles { Auto, Plain, LeftValue, RightValue, LeftPercent, RightPercent, XValue, Value, Percent, XAndValue, XAndPercent }
    public enum ScrollModes { None, Horizontal, Vertical, Both }
    public enum AxisLabelAlign { Default, Opposite }

    public class AxisLabelItem
    {
        internal double Value { get; set; }
        internal string Text { get; set; }
    }

    public class AxisLabelsItems : List<AxisLabelItem>
    {
        public AxisLabelItem Add(double value, string text)
        {
            AxisLabelItem item = new AxisLabelItem { Value = value, Text = text };
            Add(item);
            return item;
        }
    }

    public class AxisLabels
    {
        public bool Visible { get; set; } = true;
        public ChartFont Font { get; } = new ChartFont();
        public Shadow Shadow { get; } = new Shadow();
        public bool MultiLine { get; set; }
        public string ValueFormat { get; set; } = "#,##0.###";
        public int Angle { get; set; }
        public AxisLabelAlign Align { get; set; }
        public AxisLabelsItems Items { get; } = new AxisLabelsItems();
    }

    public class AxisTitle
    {
        public string Text { get; set; } = "";
        public string Caption { get { return Text; } set { Text = value; } }
        public ChartFont Font { get; } = new ChartFont();
        public Shadow Shadow { get; } = new Shadow();
    }

    public class Axis
    {
        public bool Visible { get; set; } = true;
        /// <summary>
        /// Automatic is a plain flag in this stub, so setting it leaves AutomaticMaximum and
        /// AutomaticMinimum as they were; in TeeChart, setting Automatic sets both of them to the
        /// same value.
        /// </summary>
        public bool Automatic { get; set; } = true;
        public bool AutomaticMaximum { get; set; } = true;
        public bool AutomaticMinimum { get; set; } = true;
        public double Minimum { get; set; }
        public double Maximum { get; set; }
        public int MinimumOffset { get; set; }
        public int MaximumOffset { get; set; }
        public double Increment { get; set; }
        public bool Inverted { get; set; }
        public ChartPen AxisPen { get; } = new ChartPen();
        public GridPen Grid { get; } = new GridPen();
        public ChartPen Ticks { get; } = new ChartPen();
        public ChartPen TicksInner { get; } = new ChartPen();
        public ChartPen MinorTicks { get; } = new ChartPen();
        public AxisLabels Labels { get; } = new AxisLabels();
        public AxisTitle Title { get; } = new AxisTitle();

    }

    public class Axes
    {
        public bool Visible { get; set; } = true;
        public bool DrawBehind { get; set; } = true;
        public Axis Left { get; } = new Axis();
        public Axis Right { get; } = new Axis();
        public Axis Top { get; } = new Axis();
        public Axis Bottom { get; } = new Axis();
        public Axis Depth { get; } = new Axis { Visible = false };
        public Axis DepthTop { get; } = new Axis { Visible = false };
    }

    public class LegendTitle
    {
        public ChartFont Font { get; } = new ChartFont();
        public ChartPen Pen { get; } = new ChartPen();
        public Shadow Shadow { get; } = new Shadow();
    }

    public class LegendSymbol
    {
        public bool Visible { get; set; } = true;
        public bool Squared { get; set; }
    }

    public class Legend
    {
        public bool Visible { get; set; } = true;
        public LegendAlignments Alignment { get; set; } = LegendAlignments.Right;
        public LegendStyles LegendStyle { get; set; }
        public LegendTextStyles TextStyle { get; set; }
        public ChartFont Font { get; } = new ChartFont();
        public ChartPen Pen { get; } = new ChartPen();
        public Shadow Shadow { get; } = new Shadow();
        public LegendTitle Title { get; } = new LegendTitle();
        public LegendSymbol Symbol { get; } = new LegendSymbol();
        public bool Transparent { get; set; }
        public bool Inverted { get; set; }
        public bool CustomPosition { get; set; }
        public bool ResizeChart { get; set; } = true;
        public bool CurrentPage { get; set; } = true;
        public int Left { get; set; }
        public int Top { get; set; }
        public int TopLeftPos { get; set; }
    }

    public class Title
    {
        public string[] Lines { get; set; } = new string[0];
        public bool Visible { get; set; } = true;
        public bool CustomPosition { get; set; }
        public int Left { get; set; }
        public int Width { get; set; }
        public ChartFont Font { get; } = new ChartFont();
        public Shadow Shadow { get; } = new Shadow();

        public string Text
        {
            get { return string.Join("\n", Lines); }
            set { Lines = string.IsNullOrEmpty(value) ? new string[0] : value.Replace("\r", "").Split('\n'); }
        }
    }

    public class Wall
    {
        public bool ApplyDark { get; set; }
        public bool AutoHide { get; set; }
        public bool Transparent { get; set; }
        public ChartBrush Brush { get; } = new ChartBrush();
        public ChartPen Pen { get; } = new ChartPen();
        public Shadow Shadow { get; } = new Shadow();
    }

    public class Walls
    {
        public bool Visible { get; set; } = true;
        public bool View3D { get; set; }
        public Wall Back { get; } = new Wall();
        public Wall Left { get; } = new Wall();
        public Wall Bottom { get; } = new Wall();
        public Wall Right { get; } = new Wall();
    }

    /// <summary>The chart's background panel (named apart from the Windows Forms Panel).</summary>
    public class ChartPanel
    {
        public ChartBrush Brush { get; } = new ChartBrush { Color = Color.White };
        public Bevel Bevel { get; } = new Bevel();
        public Shadow Shadow { get; } = new Shadow();
        public double MarginTop { get; set; }
    }

    public class Aspect
    {
        public bool View3D { get; set; }
        public int Chart3DPercent { get; set; } = 15;
        public int Elevation { get; set; }
        public int Rotation { get; set; }
        public double ElevationFloat { get; set; }
        public double RotationFloat { get; set; }
        public int Perspective { get; set; }
        public bool Orthogonal { get; set; } = true;
        public int Zoom { get; set; } = 100;
        public bool ClipPoints { get; set; } = true;
        public int ColorPaletteIndex { get; set; }
        public System.Drawing.Drawing2D.SmoothingMode SmoothingMode { get; set; }
        public System.Drawing.Text.TextRenderingHint TextRenderingHint { get; set; }
    }

    public class Zoom
    {
        public bool Allow { get; set; } = true;
    }

    public class Scroll
    {
        public ScrollModes Allow { get; set; } = ScrollModes.Both;
    }
}
