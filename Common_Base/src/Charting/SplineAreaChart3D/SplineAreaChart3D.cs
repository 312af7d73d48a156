/*
 * Abstract base for 3D spline area charts. Its setChart layers 3D settings, the chart type, a
 * visible legend, swapped rows and columns and a fixed rotation on top of the AxisChart setup;
 * subclasses call it first and then refine.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.SplineAreaChart3D
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für SplineAreaChart3D.
	/// </summary>
    [ToolboxItem(false)]
    public abstract class SplineAreaChart3D : AxisChart
    {
        #region Chart einstellen

        public override void setChart()
        {
            base.setChart();
            // Runs before the chart type is set; subclasses inherit this order.
            set3DSettings();
            this.ChartType = ChartType.SplineAreaChart3D;

            this.Legend.Visible = true;

            // Swaps the roles of the bound table's rows and columns, so each value column of a
            // subclass table is drawn as its own area.
            this.Data.SwapRowsAndColumns = true;

            this.Transform3D.XRotation = 150;
            this.Transform3D.YRotation = 10;
        }
        #endregion
    }
}
