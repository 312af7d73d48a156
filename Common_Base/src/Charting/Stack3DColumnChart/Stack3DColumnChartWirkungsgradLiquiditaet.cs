/*
 * Compares giving up liquidity with the resulting new company pension contribution in a stacked
 * cylinder column chart. setData builds two bars: the first holds only the liquidity given up, and
 * the second stacks it with the VL conversion, social security savings, tax savings and employer
 * subsidy. setChart styles the legend, X labels and euro axis, and applies the five-colour palette
 * only when an application context exists.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using System.Drawing;
using Common_Base.Application;

namespace Common_Base.Charting.Stack3DColumnChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für Stack3DColumnChartWirkungsgradLiquiditaet.
	/// </summary>
	[ToolboxItem(true)]
    public class Stack3DColumnChartWirkungsgradLiquiditaet : CylinderStackColumnChart3D.CylinderStackColumnChart3D, IChartWirkungsgradLiquiditaet
	{
		#region Datenzugriff
		/// <summary>
		/// The five amounts fill five value columns; each one becomes one stack segment and one
		/// legend entry.
		/// </summary>
		public void setData(decimal liquiditaetsverzicht, 
            decimal sparleistungVLArbeitnehmer, decimal sozialversicherungsersparnis, decimal steuerersparnis, 
            decimal arbeitgeberFoerdungGesamtInklVL)
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Liquiditätsverzicht",typeof(decimal));
            dt.Columns.Add("Umwandlung VL-AN-Beitrag", typeof(decimal));
            dt.Columns.Add("Sozialabgabenersparnis", typeof(decimal));
            dt.Columns.Add("Steuerersparnis", typeof(decimal));
            dt.Columns.Add("Arbeitgeber-Zuschuss", typeof(decimal));

            // The other four segments are 0, so the first bar's height is the liquidity given up
            // alone.
            dt.Rows.Add(new object[] { "Liquiditätsverzicht", liquiditaetsverzicht, 0, 0, 0, 0});
            // The second bar stacks all five amounts: with 100, 20, 30, 40 and 10, the first bar
            // is 100 high and this one is 200.
            dt.Rows.Add(new object[] { "neuer bAV-Beitrag", liquiditaetsverzicht, sparleistungVLArbeitnehmer, 
                sozialversicherungsersparnis, steuerersparnis, arbeitgeberFoerdungGesamtInklVL });

			this.DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();
            base.Legend.Location = LegendLocation.Right;
            // Keeps the current font family and changes only the size to 8.
            base.Legend.Font = new Font(Legend.Font.FontFamily, 8);
            base.Legend.SpanPercentage = 28;
            base.Legend.Margins.Left = -5;
            // The negative margins widen the legend's area to the left and right.
            base.Legend.Margins.Right = -20;
            base.Tooltips.Display = TooltipDisplay.MouseMove;
            base.Axis.X.Labels.Font = new Font(base.Axis.X.Labels.Font.FontFamily, 9);
            base.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            // With Custom orientation the X labels are drawn at the angle given by
            // OrientationAngle.
            base.Axis.X.Labels.OrientationAngle = -20;
			// Amounts are shown in whole euros.
			base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            base.Transform3D.Scale = 50;

            // Without an application context, the palette and model style stay as the base setup
            // left them.
            if (AppContextProvider.getApplicationContext() != null)
            {
                ColorAppearance colorModel = base.ColorModel;
                // Five colours, one for each value column in column order.
                colorModel.CustomPalette = new System.Drawing.Color[]
                {
                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB(),
                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN()
                };
                // The model style is switched only inside this branch, together with the palette
                // it uses.
                base.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            }
		}
		#endregion
	}
}
