/*
 * Abstract base for 2D line charts: it runs the shared chart setup, then the 2D settings, and
 * finally sets the chart type to line chart.
 */
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;

namespace Common_Base.Charting.LineChart
{
    [ToolboxItem(false)]
    public abstract class LineChart : AxisChart
    {
        public override void setChart()
        {
            base.setChart();
            Set2DSettings();
            ChartType = ChartType.LineChart;
        }
    }
}
