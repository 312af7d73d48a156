/*
 * Abstract base for stacked 2D area charts. It adds the 2D settings and the chart type to the
 * AxisChart setup and turns off row-wise skin colouring, so subclasses only add data and styling.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.StackAreaChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für StackAreaChart.
	/// </summary>
    [ToolboxItem(false)]
    public abstract class StackAreaChart : AxisChart
    {
        #region Chart einstellen

        public override void setChart()
        {
            base.setChart();
            Set2DSettings();
            this.ChartType = ChartType.StackAreaChart;
            // Skin colours are not assigned row by row here.
            base.ColorModel.Skin.ApplyRowWise = false;
        }

        #endregion
    }
}
