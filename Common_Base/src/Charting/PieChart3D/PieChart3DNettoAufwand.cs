/*
 * Splits a net cost into three percentage slices in a 3D pie chart. setData pairs each
 * caller-supplied label with its value in a fixed order, and setChart places the legend on the
 * right and sets a three-colour palette whose order matches the rows.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.PieChart3D {
    /// <summary>
	/// Zusammenfssungsbeschreibung für PieChart3DNettoAufwand.
	/// </summary>
	[ToolboxItem(true)]
    public class PieChart3DNettoAufwand : PieChart3D, IChartNettoAufwand
	{
		#region Datenzugriff
		/// <summary>
		/// The percentages are stored as given; the slice sizes come from their ratio to each
		/// other, so they need not add up to 1.
		/// </summary>
		public void setData(decimal prozentProduktfoerderung, decimal prozentSteuerersparnisAlterseinkuenftegesetz, decimal prozentRealbeitrag, string strSteuerErsparnis, string strSteuerErsparnisAltEinkG, string strRealbeitrag 
            )
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Value", typeof(decimal));

            // The label for the first slice comes from strSteuerErsparnis, but its value comes
            // from prozentProduktfoerderung.
            dt.Rows.Add(new object[] { strSteuerErsparnis, prozentProduktfoerderung });
            dt.Rows.Add(new object[] { strSteuerErsparnisAltEinkG, prozentSteuerersparnisAlterseinkuenftegesetz });
            // Row order decides the colour: this third row gets the third palette colour, blue.
            dt.Rows.Add(new object[] { strRealbeitrag, prozentRealbeitrag });
			
            DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();

            base.Legend.Location = LegendLocation.Right;
            base.Legend.SpanPercentage = 30;

            ColorAppearance colorModel = this.ColorModel;
            // The first, second and third colours map to the first, second and third rows.
            colorModel.CustomPalette = new System.Drawing.Color []
            {
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
            };
            // CustomLinear makes the chart use the palette above, in order.
            base.ColorModel.ModelStyle = ColorModels.CustomLinear;

		}
		#endregion
	}
}
