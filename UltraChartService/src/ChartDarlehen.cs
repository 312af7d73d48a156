/*
 * Uses the inherited 3D stacked-cylinder column setup unchanged, adding only the IChartDarlehen
 * interface.
 */
namespace UltraChartService.Factory {
    using UltraChartService.Factory.SpecificCharts;
    using ChartingFactory.Interfaces.InputInterfaces;
    
    public class ChartDarlehen : CylinderStackColumnChart3D, IChartDarlehen {
        public override void setChart() {
            base.setChart();
        }
    }
}
