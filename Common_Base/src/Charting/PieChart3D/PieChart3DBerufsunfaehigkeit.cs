/*
 * Shows a fixed breakdown of the causes of occupational disability as a 3D pie chart. setData
 * builds an eight-row table of cause and share and binds it, and setChart adds styling after the
 * PieChart3D base setup. The eight shares add up to exactly 1, so each slice's share of the pie
 * equals its stored value.
 */
using System.Data;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;

namespace Common_Base.Charting.PieChart3D
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für PieChart3DBerufsunfaehigkeit.
	/// </summary>
	[ToolboxItem(true)]
    public class PieChart3DBerufsunfaehigkeit : PieChart3D, IChartBerufsunfaehigkeit
	{
		#region Datenzugriff		
		/// <summary>
		/// Fills the chart with hard-coded data, so it always shows the same eight slices whatever
		/// state the caller is in.
		/// </summary>
		public void setData()
		{
			DataTable dt = new DataTable("Berufsunfähigkeit");
			dt.Columns.Add("Krankheiten",typeof(string));
			dt.Columns.Add("Häufigkeiten der Ursachen",typeof(decimal));
			// The double literals are converted to decimal when they are stored in the decimal
			// column, so 0.428 is stored as 0.428m.
			dt.Rows.Add(new object[] {"Psychische Krankheiten",0.428});
			dt.Rows.Add(new object[] {"Skelett, Muskeln",0.1311});
			dt.Rows.Add(new object[] {"Neubildungen",0.1283});
			dt.Rows.Add(new object[] {"Nerven",0.0652});
			dt.Rows.Add(new object[] {"Kreislauf",0.093});
			dt.Rows.Add(new object[] {"Verdauung",0.0355});
			dt.Rows.Add(new object[] {"Atmungsorgane",0.0336});
			dt.Rows.Add(new object[] {"Sonstige",0.0853});
			// Assigning DataSource alone does not redraw the chart; DataBind then reads the table
			// in.
			this.DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen		
		public override void setChart()
		{
			// The base setup runs first so the settings below override its defaults and are not
			// overwritten by them.
			base.setChart();
            Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Bottom;
			this.ColorModel.ModelStyle = ColorModels.CustomLinear;
			// Eight colours for eight rows: with CustomLinear the palette is used in order, so the
			// first colour goes to the first slice.
			this.ColorModel.CustomPalette = new System.Drawing.Color []
			{
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getFontColorGroupBoxTitle(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorREALBEITRAG(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN()
			}; 
            Tooltips.Display = TooltipDisplay.MouseMove;
			// The .NET % specifier multiplies by 100, so a stored 0.428 shows in the tooltip as
			// "42.80 %".
			Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";
            Transform3D.Scale = 100;
            Transform3D.XRotation = 35;
        }
		#endregion
	}
}
