/*
 * Abstract base for 3D pie charts. After the shared 3D setup it fixes the view, the start angle
 * and the slice breaking, leaving subclasses to adjust layout and colors.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.PieChart3D
{
    [ToolboxItem(false)]
    public abstract class PieChart3D : UltraChartExt
    {
        public override void setChart()
        {
            base.setChart();
            set3DSettings();
            this.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart3D;
            Transform3D.Scale = 100;
            Transform3D.Perspective = 50;
            Transform3D.XRotation = 30;
            Transform3D.YRotation = 12;
            PieChart3D.BreakAllSlices = false;
            PieChart.BreakAlternatingSlices = false;
            PieChart.BreakOthersSlice = false;
            PieChart.StartAngle = 90;
            // A threshold of -1.0 lies below every slice percentage, so no slice is grouped into
            // an Others slice.
            PieChart3D.OthersCategoryPercent = -1.0;
        }
    }
}
