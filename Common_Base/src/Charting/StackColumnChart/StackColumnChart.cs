/*
 * Abstract base for stacked 2D column charts. It runs the AxisChart setup, applies the 2D settings
 * and then sets the chart type, so subclasses only add their data and extra styling.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.StackColumnChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für StackColumnChart.
	/// </summary>
    [ToolboxItem(false)]
    public abstract class StackColumnChart : AxisChart
    {
        #region Chart einstellen

        public override void setChart()
        {
            base.setChart();
            // The 2D settings are applied before the chart type is set, as in StackAreaChart.
            Set2DSettings();
            this.ChartType = ChartType.StackColumnChart;
        }

        #endregion
    }
}
