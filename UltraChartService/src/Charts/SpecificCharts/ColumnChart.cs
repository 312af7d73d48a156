/*
 * Flat column chart type: after the shared axis setup it hides the grid lines through
 * Set2DSettings, selects the column type and sets column spacing 0 and series spacing 1.
 */
namespace UltraChartService.Factory.Charts.SpecificCharts {
    using UltraChartService.Factory.Charts.TypeCharts;
    using Infragistics.UltraChart.Shared.Styles;
    using System.Windows.Forms;
    using Infragistics.UltraChart.Resources.Appearance;

    public abstract class ColumnChart : AxisChart {

        public override void setChart() {
            base.setChart();
         Set2DSettings();
            this.ChartType = ChartType.ColumnChart;
            this.ColumnChart.ColumnSpacing = 0;
            this.ColumnChart.SeriesSpacing = 1;
        }
    }
}
