/*
 * Draws a composite chart in which a column series and a line series share one numeric Y axis.
 * setChart builds a column layer and a line layer on the chartArea and axes created by the base
 * CompositeChart.setChart, looking the axes up by their keys, so the base call must run first. The
 * two NumericSeries fields link the methods: setChart attaches them to the layers, and setData
 * fills them from a DataTable. A composite legend is built but left hidden. The chart area is
 * narrowed to the left 70 percent of the control.
 */
using System.Data;
using System.Drawing;

using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Data.Series;
using UltraChartService.Factory.SpecificCharts;
using Common_Base.Config;
using Infragistics.UltraChart.Data;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Summary description for ChartBreakEven.
    /// </summary>
    public class ChartBreakEven : CompositeChart, IChartBreakEven
    {
        /// <summary>
        /// These series are created once per instance and are shared between the layers from
        /// setChart and the points loaded in setData.
        /// </summary>
        NumericSeries numericSeriesLine = new NumericSeries();
        NumericSeries numericSeriesColumn = new NumericSeries();

        public override void setChart()
        {
            base.setChart();

            //Column
            ChartLayerAppearance columnLayer = new ChartLayerAppearance();
            columnLayer.ChartArea = this.chartArea;
            columnLayer.Series.Add(this.numericSeriesColumn);
            // The column layer uses the continuous-data item axis, while the line layer uses the
            // group-by-series axis. Both use the one Y axis, so columns and line are measured on
            // the same scale.
            columnLayer.AxisX = chartArea.Axes.FromKey("axisItemXColumn");
            columnLayer.AxisY = chartArea.Axes.FromKey("axisY");
            columnLayer.ChartType = ChartType.ColumnChart;
            columnLayer.Key = "chartLayer2";
            ColumnChartAppearance columnProperties = new ColumnChartAppearance();
            columnProperties.ColumnSpacing = 1;
            columnLayer.ChartTypeAppearance = columnProperties;

            //Line
            ChartLayerAppearance lineLayer = new ChartLayerAppearance();
            lineLayer.ChartArea = this.chartArea;
            lineLayer.Series.Add(this.numericSeriesLine);
            lineLayer.AxisX = chartArea.Axes.FromKey("axisX");
            lineLayer.AxisY = chartArea.Axes.FromKey("axisY");
            lineLayer.ChartType = ChartType.LineChart;
            lineLayer.Key = "chartLayer1";
            LineChartAppearance lineProperties = new LineChartAppearance();
            lineProperties.MidPointAnchors = false;
            lineProperties.StartStyle = LineCapStyle.Flat;
            lineProperties.EndStyle = LineCapStyle.Flat;
            // The line is 5 thick, has flat caps and no mid-point anchors.
            lineProperties.Thickness = 5;
            lineLayer.ChartTypeAppearance = lineProperties;

            base.CompositeChart.ChartLayers.Add(columnLayer);
            base.CompositeChart.ChartLayers.Add(lineLayer);

            //Legend
            CompositeLegend legend = new CompositeLegend();
            legend.BoundsMeasureType = MeasureType.Percentage;
            // The bounds are percentages: the legend would take x 70 to 100, and the chart area
            // below is set to x 0 to 70, so the two do not overlap.
            legend.Bounds = new Rectangle(70, 10, 30, 100);
            legend.Border.Thickness = 0;
            legend.ChartLayers.Clear();
            legend.ChartLayers.Add(columnLayer);
            legend.ChartLayers.Add(lineLayer);
            legend.FormatString = "<DATA_VALUE>adf";
            legend.Visible = false;

            chartArea.BoundsMeasureType = MeasureType.Percentage;
            chartArea.Bounds = new Rectangle(0, 0, 70, 100);

            base.CompositeChart.Legends.Add(legend);
            base.ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT() };
        }


        /// <summary>
        /// Each row needs column 0 as the label, column 1 as the column value and column 2 as the
        /// line value.
        /// </summary>
        public override void setData(DataTable dt)
        {
            numericSeriesLine.Key = "numericSeriesLine";
            numericSeriesLine.PEs.Add(new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT()));

            numericSeriesColumn.Key = "numericSeriesColumn";

            PaintElement paintElementColumn = new PaintElement();
            paintElementColumn.ElementType = PaintElementType.Gradient;
            paintElementColumn.FillGradientStyle = GradientStyle.ForwardDiagonal;
            paintElementColumn.Fill = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
            paintElementColumn.FillStopColor = ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte();
            paintElementColumn.StrokeOpacity = 100;

            numericSeriesColumn.PEs.Add(paintElementColumn);

            base.CompositeChart.Series.Add(this.numericSeriesColumn);
            base.CompositeChart.Series.Add(this.numericSeriesLine);

            // The points are cleared first, so a later call replaces the earlier values and does
            // not append to them.
            numericSeriesColumn.Points.Clear();
            numericSeriesLine.Points.Clear();
            foreach (DataRow row in dt.Rows)
            {
                string bezeichnung = row[0].ToString();
                // The unboxing casts need both cells to hold double values. A decimal, int or
                // DBNull cell throws InvalidCastException.
                double wertColumn = (double)row[1];
                double wertLine = (double)row[2];

                // Only the column point gets the label. For example, the row ("A", 100.0, 80.0)
                // gives a column of 100 labelled "A" and a line point of 80.
                NumericDataPoint point1 = new NumericDataPoint();
                point1.Value = wertLine;
                numericSeriesLine.Points.Add(point1);

                NumericDataPoint point2 = new NumericDataPoint();
                point2.Value = wertColumn;
                point2.Label = bezeichnung;
                numericSeriesColumn.Points.Add(point2);
            }


        }
    }
}
