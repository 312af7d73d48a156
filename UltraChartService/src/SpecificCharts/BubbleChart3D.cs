/*
 * A base class for 3D bubble charts. After the axis-chart setup and the 3D settings, it fixes the
 * view at scale 80, with no perspective and an X rotation of 120, and hides all three axes.
 */
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.Charts.TypeCharts;

namespace UltraChartService.Factory.SpecificCharts
{
    /// <summary>
    /// Beschreibung für BubbleChart3D.
    /// </summary>
    public class BubbleChart3D : AxisChart
    {
        public override void setChart()
        {
            base.setChart();

            set3DSettings();
            base.ChartType = ChartType.BubbleChart3D;

            base.Transform3D.Scale = 80f;
            // A perspective of 0 draws the chart without depth distortion.
            base.Transform3D.Perspective = 0f;
            base.Transform3D.XRotation = 120f;
            base.Transform3D.YRotation = 0f;
            base.Transform3D.ZRotation = 0f;

            base.Axis.X.Visible = false;
            base.Axis.Y.Visible = false;
            base.Axis.Z.Visible = false;

        }


    }
}
