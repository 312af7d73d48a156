// Stand-in for the Infragistics UltraChart appearance objects: plain holders of the settings the project makes.
using System.Collections.Generic;
using System.Drawing;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Of a PaintElement only Fill is read when drawing, and only for skin colours, so its
    /// gradient, stroke and element type have no effect here, while UltraChart paints with all of
    /// them.
    /// </summary>
    public class PaintElement
    {
        public PaintElement() { }
        public PaintElement(Color fill) { Fill = fill; ElementType = PaintElementType.SolidFill; }
        public PaintElement(Color fill, Color fillStopColor, GradientStyle gradient)
        {
            Fill = fill; FillStopColor = fillStopColor; FillGradientStyle = gradient; ElementType = PaintElementType.Gradient;
        }

        public PaintElementType ElementType { get; set; } = PaintElementType.SolidFill;
        public Color Fill { get; set; } = Color.Empty;
        public Color FillStopColor { get; set; } = Color.Empty;
        public GradientStyle FillGradientStyle { get; set; }
        public Color Stroke { get; set; } = Color.Black;
        public byte StrokeOpacity { get; set; } = 255;
        public int StrokeWidth { get; set; } = 1;
    }

    public class MarginsAppearance
    {
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }

    public class BorderAppearance
    {
        public Color Color { get; set; } = Color.Black;
        public int Thickness { get; set; } = 1;
    }

    public class LabelStyle
    {
        public int Dx { get; set; }
        public int Dy { get; set; }
        public StringTrimming Trimming { get; set; }
    }

    public abstract class AxisLabelLayoutBehavior
    {
    }

    /// <summary>
    /// This behavior carries no settings, and the stub's drawing never reads the label layout at
    /// all, so crowded labels are left to ZedGraph; UltraChart applies these behaviors to fit axis
    /// labels.
    /// </summary>
    public class FontScalingAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
    {
    }

    public class AxisLabelLayoutBehaviorCollection : List<AxisLabelLayoutBehavior>
    {
    }

    public class AxisLabelLayoutAppearance
    {
        public AxisLabelLayoutBehaviors Behavior { get; set; }
        public AxisLabelLayoutBehaviorCollection BehaviorCollection { get; } = new AxisLabelLayoutBehaviorCollection();
        public int Padding { get; set; }
    }

    public class AxisSeriesLabelAppearance
    {
        public Font Font { get; set; } = new Font("Arial", 8f);
        public Color FontColor { get; set; } = Color.Black;
        public string FormatString { get; set; } = "";
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public TextOrientation Orientation { get; set; }
        public int OrientationAngle { get; set; }
        public bool Visible { get; set; } = true;
        public bool WrapText { get; set; }
        public LabelStyle LabelStyle { get; } = new LabelStyle();
        public AxisLabelLayoutAppearance Layout { get; } = new AxisLabelLayoutAppearance();
    }

    public class AxisLabelAppearance : AxisSeriesLabelAppearance
    {
        public AxisLabelAppearance() { FormatString = null; }
        public string ItemFormatString { get; set; } = "<ITEM_LABEL>";
        public bool ClipText { get; set; }
        public AxisSeriesLabelAppearance SeriesLabels { get; } = new AxisSeriesLabelAppearance();
    }

    public class GridlinesAppearance
    {
        public byte AlphaLevel { get; set; } = 255;
        public Color Color { get; set; } = Color.Gainsboro;
        public LineDrawStyle DrawStyle { get; set; }
        public bool Visible { get; set; } = true;
        public int Thickness { get; set; } = 1;
    }

    public class AxisMargin
    {
        public double Value { get; set; }
        public LocationType MarginType { get; set; } = LocationType.Percentage;
    }

    public class AxisMarginsAppearance
    {
        public AxisMargin Near { get; } = new AxisMargin();
        public AxisMargin Far { get; } = new AxisMargin();
    }

    public class ScrollScaleAppearance
    {
        public bool Visible { get; set; }
        public double Scroll { get; set; }
        public double Scale { get; set; } = 1;
        public int Height { get; set; }
    }

    public class AxisAppearance
    {
        public bool Visible { get; set; } = true;
        public int Extent { get; set; }
        public int LineThickness { get; set; } = 1;
        public Color LineColor { get; set; } = Color.Black;
        public AxisTickStyle TickmarkStyle { get; set; }
        public double TickmarkInterval { get; set; }
        public double TickmarkPercentage { get; set; } = 10;
        public AxisIntervalType TickmarkIntervalType { get; set; }
        public AxisRangeType RangeType { get; set; }
        public double RangeMin { get; set; }
        public double RangeMax { get; set; }
        public AxisLabelAppearance Labels { get; } = new AxisLabelAppearance();
        public GridlinesAppearance MajorGridLines { get; } = new GridlinesAppearance();
        public GridlinesAppearance MinorGridLines { get; } = new GridlinesAppearance { Visible = false, Color = Color.LightGray };
        public AxisMarginsAppearance Margin { get; } = new AxisMarginsAppearance();
        public ScrollScaleAppearance ScrollScale { get; } = new ScrollScaleAppearance();

        public void ResetTickmarkPercentage() { TickmarkPercentage = 10; }
    }

    /// <summary>An axis; in a composite chart area it is found again by its key.</summary>
    public class AxisItem : AxisAppearance
    {
        public string Key { get; set; }
        public AxisDataType DataType { get; set; }
        public AxisNumber OrientationType { get; set; }
        public SetLabelAxisType SetLabelAxisType { get; set; }
    }

    public class AxisCollection : List<AxisItem>
    {
        public AxisItem FromKey(string key) { return Find(a => a.Key == key); }
    }

    public class AxesAppearance
    {
        public Color BackColor { get; set; } = Color.Transparent;
        public PaintElement PE { get; set; } = new PaintElement { ElementType = PaintElementType.None };
        public AxisItem X { get; } = new AxisItem();
        public AxisItem Y { get; } = new AxisItem();
        public AxisItem Z { get; } = new AxisItem { Visible = false };
        public AxisItem X2 { get; } = new AxisItem { Visible = false };
        public AxisItem Y2 { get; } = new AxisItem { Visible = false };
        public AxisItem Z2 { get; } = new AxisItem { Visible = false };

        public void ResetBackColor() { BackColor = Color.Transparent; }
    }

    /// <summary>
    /// Only Visible and Location reach the drawing; span, colours, font and margins are ignored
    /// here, whereas UltraChart sizes and styles its legend from them.
    /// </summary>
    public class LegendAppearance
    {
        public bool Visible { get; set; }
        public LegendLocation Location { get; set; } = LegendLocation.Right;
        public int SpanPercentage { get; set; } = 25;
        public ChartTypeData DataAssociation { get; set; }
        public Color BackgroundColor { get; set; } = Color.Transparent;
        public Color BorderColor { get; set; } = Color.Transparent;
        public int BorderThickness { get; set; }
        public byte AlphaLevel { get; set; } = 255;
        public Font Font { get; set; } = new Font("Arial", 8f);
        public string MoreIndicatorText { get; set; }
        public MarginsAppearance Margins { get; } = new MarginsAppearance();
    }

    public class TooltipsAppearance
    {
        public TooltipStyle Format { get; set; }
        public TooltipDisplay Display { get; set; }
        public string FormatString { get; set; } = "<DATA_VALUE:00.##>";
        public bool HighlightDataPoint { get; set; }
        public Color HighlightFillColor { get; set; }
        public Color HighlightOutlineColor { get; set; }
        public TooltipOverflow Overflow { get; set; }
        public object TooltipControl { get; set; }

        public void ResetFormatString() { FormatString = "<DATA_VALUE:00.##>"; }
    }

    public class TitleAppearance
    {
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font("Arial", 8f);
        public StringAlignment HorizontalAlign { get; set; }
        public MarginsAppearance Margins { get; } = new MarginsAppearance();
    }

    public class SkinAppearance
    {
        public bool ApplyRowWise { get; set; } = true;
        public List<PaintElement> PEs { get; } = new List<PaintElement>();
    }

    public class ColorAppearance
    {
        public ColorModels ModelStyle { get; set; }
        public Color[] CustomPalette { get; set; }
        public Color ColorBegin { get; set; } = Color.DarkGoldenrod;
        public Color ColorEnd { get; set; } = Color.Navy;
        public byte AlphaLevel { get; set; } = 150;
        public SkinAppearance Skin { get; } = new SkinAppearance();
    }

    public class DataAppearance
    {
        internal string[] RowLabels;
        public bool SwapRowsAndColumns { get; set; }
        public bool ZeroAligned { get; set; }

        /// <summary>Labels that replace the category names taken from the data.</summary>
        public void SetRowLabels(string[] labels) { RowLabels = labels; }
    }

    public class ChartTextAppearance
    {
        public int Row { get; set; }
        public int Column { get; set; }
        public bool Visible { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public string ItemFormatString { get; set; } = "<DATA_VALUE:00.00>";
        public Font ChartTextFont { get; set; }
    }

    public class ChartTextCollection : List<ChartTextAppearance>
    {
    }

    public class ColumnChartAppearance
    {
        public int ColumnSpacing { get; set; }
        public int SeriesSpacing { get; set; } = 1;
    }

    public class ColumnChart3DAppearance : ColumnChartAppearance
    {
    }

    public class BarChartAppearance
    {
        public int BarSpacing { get; set; }
        /// <summary>
        /// ChartText entries are never drawn by the stub, whereas UltraChart prints the formatted
        /// values on the bars they select.
        /// </summary>
        public ChartTextCollection ChartText { get; } = new ChartTextCollection();
    }

    public class LineChartAppearance
    {
        public bool MidPointAnchors { get; set; } = true;
        public LineCapStyle StartStyle { get; set; }
        public LineCapStyle EndStyle { get; set; }
        public int Thickness { get; set; } = 2;
    }

    public class AreaChartAppearance
    {
        public int LineThickness { get; set; } = 1;
        public LineDrawStyle LineDrawStyle { get; set; }
    }

    public class PieLabelAppearance
    {
        public string FormatString { get; set; } = "<ITEM_LABEL>";
        public Font Font { get; set; } = new Font("Arial", 8f);
    }

    /// <summary>
    /// None of these pie settings reach the drawing: slices start at ZedGraph's own angle, are
    /// never pulled out, and small ones are not merged into an Others slice as UltraChart does.
    /// </summary>
    public class PieChartAppearance
    {
        public PieLabelAppearance Labels { get; } = new PieLabelAppearance();
        public int StartAngle { get; set; }
        public bool BreakAllSlices { get; set; }
        public bool BreakAlternatingSlices { get; set; }
        public bool BreakOthersSlice { get; set; }
        public int BreakDistancePercentage { get; set; }
        public double OthersCategoryPercent { get; set; } = 3;
        public int RadiusFactor { get; set; } = 90;
    }

    public class View3DAppearance
    {
        public float Scale { get; set; } = 100;
        public float XRotation { get; set; }
        public float YRotation { get; set; }
        public float ZRotation { get; set; }
        public float Perspective { get; set; }

        public void ResetScale() { Scale = 100; }
    }

    public abstract class ChartEffect
    {
    }

    public class GradientEffect : ChartEffect
    {
        public GradientStyle Style { get; set; }
    }

    public class StrokeEffect : ChartEffect
    {
        public int StrokeWidth { get; set; }
    }

    public class ThreeDEffect : ChartEffect
    {
    }

    public class EffectsCollection : List<ChartEffect>
    {
    }

    public class EffectsAppearance
    {
        public EffectsCollection Effects { get; } = new EffectsCollection();

        public void Add(ChartEffect effect) { Effects.Add(effect); }
    }

    public class TextStyle
    {
        public StringAlignment HorizontalAlign { get; set; }
    }

    public class Location
    {
        public LocationType Type { get; set; }
        public double LocationX { get; set; }
        public double LocationY { get; set; }
        public int Row { get; set; }
        public int Column { get; set; }
        public double ValueX { get; set; }
        public double ValueY { get; set; }
    }

    public abstract class Annotation
    {
        public Location Location { get; } = new Location();
        public string Text { get; set; }
        public TextStyle TextStyle { get; } = new TextStyle();
        public int Width { get; set; }
        public int Height { get; set; }
    }

    public class BoxAnnotation : Annotation
    {
        public Color FillColor { get; set; } = Color.Transparent;
    }

    public class AnnotationsAppearance
    {
        public List<Annotation> Annotations { get; } = new List<Annotation>();
    }

    /// <summary>One plotting region of a composite chart.</summary>
    public class ChartArea
    {
        public string Key { get; set; }
        public Rectangle Bounds { get; set; }
        public MeasureType BoundsMeasureType { get; set; }
        public AxisCollection Axes { get; } = new AxisCollection();
        public BorderAppearance Border { get; } = new BorderAppearance();
        public PaintElement GridPE { get; } = new PaintElement();
    }

    /// <summary>One layer of a composite chart: a chart type drawn from its series in an area.</summary>
    public class ChartLayerAppearance
    {
        public string Key { get; set; }
        public ChartArea ChartArea { get; set; }
        public ChartType ChartType { get; set; }
        public AxisItem AxisX { get; set; }
        public AxisItem AxisY { get; set; }
        public object ChartTypeAppearance { get; set; }
        public SeriesCollection Series { get; } = new SeriesCollection();
    }

    public class CompositeLegend
    {
        public Rectangle Bounds { get; set; }
        public MeasureType BoundsMeasureType { get; set; }
        public BorderAppearance Border { get; } = new BorderAppearance();
        public List<ChartLayerAppearance> ChartLayers { get; } = new List<ChartLayerAppearance>();
        public string FormatString { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class CompositeChartAppearance
    {
        public List<ChartArea> ChartAreas { get; } = new List<ChartArea>();
        public List<ChartLayerAppearance> ChartLayers { get; } = new List<ChartLayerAppearance>();
        public List<CompositeLegend> Legends { get; } = new List<CompositeLegend>();
        public SeriesCollection Series { get; } = new SeriesCollection();
    }
}
