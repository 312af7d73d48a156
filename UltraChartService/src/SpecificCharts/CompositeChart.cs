/*
 * A base class for composite charts. setChart creates three axes inside the protected chartArea,
 * under the keys "axisX", "axisY" and "axisItemXColumn", and adds the area to the composite chart.
 * Subclasses call base.setChart first, then fetch these axes with Axes.FromKey and attach their
 * own layers and series to the same area.
 */
using System.Drawing;

using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using UltraChartService.Factory.Charts.BaseCharts;


namespace UltraChartService.Factory.SpecificCharts
{
    public class CompositeChart : BaseChart
    {
        /// <summary>
        /// There is one area per instance. setChart adds it to ChartAreas each time the method
        /// runs.
        /// </summary>
        protected ChartArea chartArea = new ChartArea();
        public override void setChart()
        {
            base.setChart();
            Set2DSettings();
            base.ChartType = ChartType.Composite;

            //X Axis
            chartArea.Key = "area1";
            AxisItem xAxis = new AxisItem();
            xAxis.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.String;
            xAxis.OrientationType = AxisNumber.X_Axis;
            xAxis.Extent = 40;
            xAxis.Key = "axisX";
            xAxis.Labels.ItemFormatString = "<ITEM_LABEL>";
            // This X axis groups labels by series, while the item X axis further down treats its
            // labels as continuous data. A layer chooses between them by key.
            xAxis.SetLabelAxisType = SetLabelAxisType.GroupBySeries;
            xAxis.MajorGridLines.Visible = false;
            xAxis.MinorGridLines.Visible = false;
            
            //Y Axis
            AxisItem yAxis = new AxisItem();
            yAxis.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.Numeric;
            yAxis.OrientationType = AxisNumber.Y_Axis;
            yAxis.Key = "axisY";
            // The Y labels show whole euros with no thousands separator, for example 1500 becomes
            // "1500 €".
            yAxis.Labels.ItemFormatString = "<DATA_VALUE:0 €>";
            yAxis.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            yAxis.Labels.HorizontalAlign = StringAlignment.Far;
            yAxis.SetLabelAxisType = SetLabelAxisType.ContinuousData;

            //Item X Axis
            AxisItem xAxisItems = new AxisItem();
            xAxisItems.DataType = Infragistics.UltraChart.Shared.Styles.AxisDataType.String;
            xAxisItems.OrientationType = AxisNumber.X_Axis;
            xAxisItems.Extent = 40;
            xAxisItems.Key = "axisItemXColumn";
            xAxisItems.Labels.ItemFormatString = "<ITEM_LABEL>";
            xAxisItems.SetLabelAxisType = SetLabelAxisType.ContinuousData;

            chartArea.Axes.Add(xAxis);
            chartArea.Axes.Add(yAxis);
            chartArea.Axes.Add(xAxisItems);

            // The bounds are percentages covering the whole control. A subclass may narrow them,
            // as ChartBreakEven does to 70 percent width.
            chartArea.Bounds = new Rectangle(0, 0, 100, 100);
            chartArea.BoundsMeasureType = MeasureType.Percentage;
            chartArea.Border.Thickness = 0;
            chartArea.GridPE.StrokeWidth = 0;
            // Setting the grid paint element type to None removes the area's grid fill.
            chartArea.GridPE.ElementType = PaintElementType.None;

            //CompositeChart
            base.CompositeChart.ChartAreas.Add(chartArea);


        }
    }
}
