using System.ComponentModel;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Types.Chart.Enums;

namespace Common_Base.Charting.BarChart3D
{
    /// <summary>
    /// interne Klasse BarChart3D für Form-Objekt. 
    /// </summary>
    [ToolboxItem(false)]
    public abstract class BarChart3D : AxisChart
    {
        /// <summary>
        /// setzt die speziellen Settings des 3D-Barchart.
        /// </summary>
        public override void setChart()
        {
            // 3D rotation and scale are applied after the common axis settings.
            base.setChart();
            this.set3DSettings();
            this.ChartType = ChartType.BarChart3D;

        }
    }
}
