/*
 * 3D stacked-cylinder column type: shared axis setup, then the fixed 3D view from set3DSettings
 * and a skin not applied row-wise; grid lines stay visible.
 */
namespace UltraChartService.Factory.SpecificCharts {
    using ChartingFactory.Interfaces;
    using UltraChartService.Factory.Charts.TypeCharts;
    using Infragistics.UltraChart.Shared.Styles;

    [System.ComponentModel.ToolboxItem(false)]
    public abstract class CylinderStackColumnChart3D : AxisChart {
        public override void setChart() {
         base.setChart();
         this.set3DSettings();
         this.ChartType = ChartType.CylinderStackColumnChart;
         this.ColorModel.Skin.ApplyRowWise = false;
        }
    }
}
