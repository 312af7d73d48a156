/*
 * Sets up a 3D stacked cylinder chart for a printout. setChart runs the inherited setup first,
 * then replaces the tooltips, the X label placement, the Y value format and the legend position.
 * It ends with a five-colour linear palette read from the visual style configuration, so calling
 * setChart again reapplies the same values.
 */
namespace UltraChartService.Factory {
    using System.Drawing;

    using UltraChartService.Factory.SpecificCharts;
    using ChartingFactory.Interfaces.InputInterfaces;
    using Common_Base.Config;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Resources;
    using Infragistics.UltraChart.Shared.Events;
    using Infragistics.UltraChart.Shared.Styles;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;
    
    /// <summary>
    /// Same configuration as ChartBAV, including the five-colour palette and the re-enabled
    /// tooltips.
    /// </summary>
    public class ChartBAVSingle : CylinderStackColumnChart3D, IChartBAVSingle {
        public override void setChart() {
            // This has to stay first so that every assignment below wins over what the inherited
            // setup sets.
            base.setChart();
            // Undoes the Display = None set in BaseChart.setChart.
            this.Tooltips.Display= TooltipDisplay.MouseMove;
            this.Axis.X.Labels.Orientation = TextOrientation.Rotated;
            // With Rotated orientation, angle 0 keeps the labels level; the offsets move each
            // label 30 left and 5 down.
            this.Axis.X.Labels.OrientationAngle= 0;
            this.Axis.X.Labels.LabelStyle.Dx= -30;
            this.Axis.X.Labels.LabelStyle.Dy= 5;
            // Y values are shown as euro amounts with two decimals.
            this.Axis.Y.Labels.ItemFormatString= "<DATA_VALUE: #,##0.00 €>";
            this.Legend.Location= LegendLocation.Bottom;
            this.Legend.Margins.Top= -5;
            this.Legend.Margins.Left= 0; 
            this.Legend.Margins.Right= 10;
            this.ColorModel.ModelStyle = ColorModels.CustomLinear;
            // If BaseChart.getImage renders this in greyscale, 255 / 5 = 51 gives greys 0, 51,
            // 102, 153 and 204. Configured colours that are equal share one grey.
            this.ColorModel.CustomPalette = new System.Drawing.Color[] { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                                                                            (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS()};
        }
    }
}
