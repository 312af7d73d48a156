/*
 * Base for the stacked 3D column charts. It sets the chart type, applies the shared 3D settings
 * and turns on major grid lines on both axes, on top of the AxisChart setup.
 */
using System.ComponentModel;

using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.Stack3DColumnChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für Stack3DColumnChart.
	/// </summary>
	[ToolboxItem(false)]
	public class Stack3DColumnChart : AxisChart
	{
        #region Chart einstellen
        public override void setChart()
		{
			base.setChart();
            // The type is set before set3DSettings, so any type-dependent 3D defaults apply to the
            // stacked 3D column chart.
            this.ChartType = ChartType.Stack3DColumnChart;
            
            set3DSettings();
            
            this.Axis.X.MajorGridLines.Visible = true;
            this.Axis.Y.MajorGridLines.Visible = true;
        }
		#endregion
	}
}
