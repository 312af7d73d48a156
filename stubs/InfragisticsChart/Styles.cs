// Stand-in for the Infragistics UltraChart style enums and events (only the members the project uses).
namespace Infragistics.UltraChart.Shared.Styles
{
    /// <summary>
    /// The stub renders every 3D and cylinder member here as a flat bar, line or pie, while
    /// UltraChart draws them in 3D or as cylinders.
    /// </summary>
    public enum ChartType
    {
        ColumnChart, BarChart, AreaChart, LineChart, PieChart, DoughnutChart, StackAreaChart, StackColumnChart,
        Composite, ColumnChart3D, BarChart3D, LineChart3D, PieChart3D, DoughnutChart3D, BubbleChart3D,
        CylinderBar3D, CylinderColumnChart, CylinderColumnChart3D, CylinderStackColumnChart, CylinderStackColumnChart3D,
        SplineAreaChart3D, Stack3DColumnChart, CylinderBar
    }

    public enum ChartTypeData { Column, Columns, ByLabels, Percent, SeriesBased }
    public enum TextOrientation { Horizontal, VerticalLeftFacing, VerticalRightFacing, HorizontalLeftFacing, VerticalTopFacing, Stacked, Custom, Rotated }
    public enum LineDrawStyle { Solid, Dash, Dot, DashDot, DashDotDot }
    public enum AxisLabelLayoutBehaviors { Default, Auto, None, ShowAll, UseCollection }
    public enum AxisTickStyle { Smart, Percentage, DataInterval }
    public enum PaintElementType { None, Solid, SolidFill, Gradient, Hatch, Texture, Image, CustomBrush }
    public enum ColorModels { CustomLinear, CustomSkin, LinearAscending }
    public enum GradientStyle { None, Horizontal, Vertical, ForwardDiagonal, BackwardDiagonal, HorizontalCenter, Layered, GlassSheen }
    public enum LegendLocation { Left, Right, Top, Bottom }
    public enum TooltipStyle { DataValue, Custom, LabelPlusDataValue }
    public enum TooltipDisplay { None, MouseMove, MouseMoveSnap, OnMouseOver }
    public enum TooltipOverflow { Best, Whole, ShowCompleteTooltipOrHide }
    public enum AxisRangeType { Automatic, Custom }
    public enum AxisDataType { String, Numeric, Time }
    public enum AxisIntervalType { Number }
    public enum LocationType { Pixels, Percentage, DataValues, RowColumn }
    public enum AxisNumber { X_Axis, Y_Axis, Y2_Axis, X2_Axis, Z_Axis, Z2_Axis }
    public enum SetLabelAxisType { ContinuousData, GroupBySeries, DateData }
    public enum MeasureType { Percentage, Pixels }
    public enum LineCapStyle { Flat, Round, Square, NoAnchor }
}

namespace Infragistics.UltraChart.Shared.Events
{
    public class ChartDataInvalidEventArgs : System.EventArgs
    {
        public string Text { get; set; }
    }

    public delegate void ChartDataInvalidEventHandler(object sender, ChartDataInvalidEventArgs e);
}
