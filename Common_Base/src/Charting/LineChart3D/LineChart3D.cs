/*
 * Abstract base for 3D line charts: it runs the shared setup, then the 3D settings, and finally
 * sets the chart type to 3D line chart.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;


namespace Common_Base.Charting.LineChart3D
{
    [ToolboxItem(false)]
    public abstract class LineChart3D : AxisChart
    {
        public override void setChart()
        {
            base.setChart();
            set3DSettings();
            ChartType = ChartType.LineChart3D;
        }


    }
}
