/*
 * An abstract base class for 3D pie charts. After the shared setup, it turns on 3D mode, sets the
 * pie type and fixes the view at scale 100, perspective 50, X rotation 30 and Y rotation 12. It
 * also switches off all slice breaking and starts the pie at 90 degrees.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.Charts.BaseCharts;

namespace UltraChartService.Factory.SpecificCharts
{
    /// <summary>
    /// Beschreibung für PieChart3D.
    /// </summary>
    [ToolboxItem(false)]
    public abstract class PieChart3D : BaseChart
    {

        public override void setChart()
        {
            base.setChart();

            set3DSettings();

            base.ChartType = ChartType.PieChart3D;


            base.Transform3D.Scale = 100f;
            base.Transform3D.Perspective = 50f;
            base.Transform3D.XRotation = 30f;
            base.Transform3D.YRotation = 12f;

            // Subclasses may turn breaking back on after this call, as ChartPflegebeduerftige
            // does.
            base.PieChart3D.BreakAllSlices = false;

            base.PieChart.BreakAlternatingSlices = false;
            base.PieChart.BreakOthersSlice = false;
            base.PieChart.StartAngle = 90;
            base.PieChart3D.OthersCategoryPercent = -1;
        }

    }
}
