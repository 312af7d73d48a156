/*
 * Shows the pension need and the existing net provision per year as a stacked 3D column chart.
 * setData lines the two lists up by index and divides every amount by 12 for monthly display or by
 * 1 for yearly display; setChart sets the legend position, euro format and scale.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;

using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;

namespace Common_Base.Charting.Stack3DColumnChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für Stack3DColumnChartVersorgungsluecke.
	/// </summary>
	[ToolboxItem(true)]
	public class Stack3DColumnChartVersorgungsluecke : Stack3DColumnChart, IChartVersorgungsluecke
	{
		#region Datenzugriff
		/// <summary>
		/// Both lists are read with the same index, and the year label is taken from
		/// bestehendeNettoversorgung.
		/// </summary>
		public void setData(IListJN<BetragDatum> bestehendeNettoversorgung, IListJN<BetragDatum> rentenbedarf, bool monatsWerte)
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));

            string suffix = "";
            // Starts at 12 for monthly values and drops to 1 for yearly values, so 24,000 a year
            // shows as 2,000 p. M. or stays 24,000 p. a.
            int divisor = 12;
            if (monatsWerte)
                suffix = " p. M.";
            else
            {
                divisor = 1;
                suffix = " p. a.";
            }
            // This column order matches the value order in each row below: need first, then
            // existing provision.
            dt.Columns.Add("Rentenbedarf" + suffix, typeof(decimal));
            dt.Columns.Add("bestehende Nettoversorgung"+ suffix, typeof(decimal));
			
            // The number of rows comes from bestehendeNettoversorgung; rentenbedarf is read at the
            // same positions.
            for (int i = 0; i < bestehendeNettoversorgung.size(); i++)
            {
                dt.Rows.Add(new object[] { bestehendeNettoversorgung.get(i).getJahr(), rentenbedarf.get(i).getBetragswert() / divisor, bestehendeNettoversorgung.get(i).getBetragswert() / divisor });
            }

            this.DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();
			this.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right;
			this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
			// Hides the Z-axis labels, which would otherwise add text the stacked bars do not
			// need.
			this.Axis.Z.Labels.Visible = false;
            this.Transform3D.Scale = 80;
		}
		#endregion
	}
}
