/*
 * A base class for axis charts that switches to 3D cylinder stacked columns, applies the 3D
 * settings and shows major grid lines on both axes. ChartKVNR later replaces this chart type with
 * Stack3DColumnChart.
 */
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.Charts.TypeCharts;

namespace UltraChartService.Factory.SpecificCharts
{
    // <summary>
    // Beschreibung für Stack3DColumnChart.
    // </summary>
    internal class Stack3DColumnChart : AxisChart
    {
        public override void setChart()
        {
            base.setChart();

            base.ChartType = ChartType.CylinderStackColumnChart3D;
            base.set3DSettings();
            

            base.Axis.X.MajorGridLines.Visible = true;
            base.Axis.Y.MajorGridLines.Visible = true;

        }

    }
}
