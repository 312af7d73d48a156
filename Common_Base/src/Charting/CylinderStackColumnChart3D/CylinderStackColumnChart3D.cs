/*
 * Abstract base for the stacked cylinder charts: AxisChart setup, the shared 3D settings, the
 * CylinderStackColumnChart type and skin colors not applied row-wise.
 */
using System.ComponentModel;

using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(false)]
     public abstract class CylinderStackColumnChart3D : AxisChart
    {

        public override void setChart()
        {
            base.setChart();

            this.set3DSettings();

            this.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.CylinderStackColumnChart;

            this.ColorModel.Skin.ApplyRowWise = false;

        }
    }
}
