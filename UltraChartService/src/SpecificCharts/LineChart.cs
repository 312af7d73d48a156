/*
 * Line chart type for the rate and inflation charts: 2D grid-line hiding, lines of thickness 5
 * with flat caps, vertical X labels and a bottom legend.
 */
namespace UltraChartService.Factory.SpecificCharts {
    using UltraChartService.Factory.Charts.TypeCharts;
    using Infragistics.UltraChart.Shared.Styles;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Shared.Events;

    [System.ComponentModel.ToolboxItem(false)]
    public abstract class LineChart : AxisChart {
        public override void setChart() {
            base.setChart();
         Set2DSettings();
            this.ChartType = ChartType.LineChart;
            this.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.LineChart.Thickness= 5;
            this.LineChart.StartStyle= LineCapStyle.Flat;
            this.LineChart.EndStyle= LineCapStyle.Flat;
            this.Legend.Location= LegendLocation.Bottom;
            // Swaps rows and columns of the bound table, and turns off the zero alignment
            // BaseChart sets, so the value axis need not start at zero.
            this.Data.SwapRowsAndColumns= true;
            this.Data.ZeroAligned= false;
        }
    }
}
