/*
 * Configures a 3D cylinder stacked column chart. X series labels and Y item labels are hidden,
 * while the Y series labels are shown upright and centred with all of them laid out. The legend is
 * at the bottom, chart text is cleared, the palette uses two configured style colours, and the X
 * rotation is 140. Each value is set after base.setChart, so it replaces any default from the base
 * class.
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
    /// Summary description for ChartBKV.
    /// </summary>
    public class ChartBKV : CylinderStackColumnChart3D, IChartBKV
    {
        public override void setChart()
        {
            base.setChart();

            base.Axis.X.Labels.LabelStyle.Dx = -20;
            base.Axis.X.Labels.SeriesLabels.Visible = false;

            base.Axis.Y.Extent = 100;
            // Y item labels are hidden, but the next lines keep the Y series labels visible, so
            // the Y axis shows series names instead of a value scale.
            base.Axis.Y.Labels.Visible = false;

            base.Axis.Y.Labels.SeriesLabels.Visible = true;
            base.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.ShowAll;
            base.Axis.Y.Labels.SeriesLabels.Layout.Padding = 0;

            base.Axis.Y.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            base.Axis.Y.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;

            base.Legend.Visible = true;
            base.Legend.Location = LegendLocation.Bottom;

            // Clearing ChartText removes any text annotations the base class added to the bars.
            base.BarChart.ChartText.Clear();
            base.BarChart.BarSpacing = 1;

            base.ColorModel.ModelStyle = ColorModels.CustomLinear;
            base.ColorModel.Skin.ApplyRowWise = false;
            // ApplyRowWise is false, so the two palette colours are handed out by column, not by
            // row.
            base.ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN() };

            base.Transform3D.XRotation = 140f;


        }
    }
}
