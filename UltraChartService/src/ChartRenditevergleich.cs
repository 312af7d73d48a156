/*
 * Configures a 3D cylinder stacked column chart for comparing returns. The Y labels are
 * percentages, the X labels are horizontal and moved 50 left and 15 down, and the palette has
 * three entries, with the first and third using the same configured colour.
 */
using System.Drawing;

using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.SpecificCharts;
using Common_Base.Config;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Beschreibung für ChartRenditevergleich.
    /// </summary>
    public class ChartRenditevergleich : CylinderStackColumnChart3D, IChartRenditevergleich
    {
        public override void setChart()
        {
            base.setChart();

            // The % specifier multiplies by 100, so a value of 0.035 is shown as "3.50 %".
            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            base.Axis.X.Labels.Orientation = TextOrientation.Custom;
            base.Axis.X.Labels.OrientationAngle = 0;
            base.Axis.X.Labels.LabelStyle.Dx = -50;
            base.Axis.X.Labels.LabelStyle.Dy = 15;
            base.ColorModel.ModelStyle = ColorModels.CustomLinear;
            base.ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(), ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };

        }
    }
}
