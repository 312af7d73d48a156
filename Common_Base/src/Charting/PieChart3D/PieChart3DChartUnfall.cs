/*
 * Shows a fixed breakdown of where accidents happen (work, traffic, school, home, leisure) as a 3D
 * pie chart. setData binds five double shares that add up to 1.00, and setChart sets the slice
 * label format and a five-colour palette after the base setup.
 */
using System.Data;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;

namespace Common_Base.Charting.PieChart3D {
    /// <summary>
	/// Zusammenfssungsbeschreibung für PieChart3DChartUnfall.
	/// </summary>
	[ToolboxItem(true)]
	public class PieChart3DChartUnfall : PieChart3D, IChartUnfall
	{
		#region Datenzugriff
		/// <summary>
		/// Uses a double column, unlike the decimal columns of the other pie charts; the values are
		/// shown as fractions of 1.
		/// </summary>
		public void setData()
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Wert", typeof(double));
            dt.Rows.Add(new object[] { "Arbeit", 0.10 });
            dt.Rows.Add(new object[] { "Verkehr", 0.04 });
            dt.Rows.Add(new object[] { "Schule", 0.13 });
            dt.Rows.Add(new object[] { "Hausbereich", 0.33 });
            dt.Rows.Add(new object[] { "Freizeit", 0.40 });

            // Binding happens last, once all five rows are in the table.
            DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();
			// Labels are rounded to whole percentages, so 0.33 appears as about 33 %.
			this.PieChart.Labels.FormatString = "<DATA_VALUE: #,##0. %>";
            ColorAppearance colorModel = this.ColorModel;
            // Only the palette is replaced here; the colour model style is left as the base setup
            // set it. The five colours match the five rows in order.
            colorModel.CustomPalette = new System.Drawing.Color[]
            {
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(),
            };
        }
		#endregion
	}
}
