/*
 * Takes the Ausfinanzierung pie chart unchanged except for its legend. The legend is moved to the
 * right and given 30 percent of the width after the base setup has run.
 */
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using Common_Base.Charting.PieChart3D;
using Common_Base.Config;

namespace Common_Base.Charting.PieChart3D {
    /// <summary>
	/// Zusammenfssungsbeschreibung für PieChart3DFPRSteuerersparnis.
	/// </summary>
	public class PieChart3DFPRSteuerersparnis : PieChart3DAusfinanzierung 
	{
		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();

            // Must follow base.setChart, which would otherwise reset the location.
            base.Legend.Location = LegendLocation.Right;
            base.Legend.SpanPercentage = 30;
		}
		#endregion
	}
}
