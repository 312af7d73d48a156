/*
 * Configures a 3D stacked-cylinder column chart of euro amounts. It first runs the inherited
 * setChart chain (BaseChart, AxisChart, CylinderStackColumnChart3D), then adjusts tooltips, X
 * label placement, the euro format of the Y axis and the legend margins, and sets a five-colour
 * palette read from the visual style configuration.
 */
namespace UltraChartService.Factory {
    using System.Drawing;
    
    using ChartingFactory.Interfaces.InputInterfaces;
    using Common_Base.Config;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Resources;
    using Infragistics.UltraChart.Shared.Events;
    using Infragistics.UltraChart.Shared.Styles;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;
    using UltraChartService.Factory.SpecificCharts;
    
    public class ChartBAV : CylinderStackColumnChart3D, IChartBAV {
        public override void setChart() {
            base.setChart();
            // BaseChart.setChart ends by setting the tooltip display to None, so this line has to
            // run after base.setChart for tooltips to show on mouse move.
            this.Tooltips.Display= TooltipDisplay.MouseMove;
            this.Axis.X.Labels.Orientation = TextOrientation.Rotated;
            this.Axis.X.Labels.OrientationAngle= 0;
            this.Axis.X.Labels.LabelStyle.Dx= -30;
            this.Axis.X.Labels.LabelStyle.Dy= 5;
            // Y labels show euro values with two decimals and thousands grouping, e.g. 1234.5 as
            // 1,234.50 € with the current culture's separators.
            this.Axis.Y.Labels.ItemFormatString= "<DATA_VALUE: #,##0.00 €>";
            this.Legend.Location= LegendLocation.Bottom;
            this.Legend.Margins.Top= -5;
            this.Legend.Margins.Left= 0; 
            this.Legend.Margins.Right= 10;
            this.ColorModel.ModelStyle = ColorModels.CustomLinear;
            // Series take these five colours in order; if all five differ, getImage(false) later
            // replaces them with greys 0, 51, 102, 153 and 204 (step 255 / 5).
            this.ColorModel.CustomPalette = new System.Drawing.Color[] { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS()};
        }
    }
}
