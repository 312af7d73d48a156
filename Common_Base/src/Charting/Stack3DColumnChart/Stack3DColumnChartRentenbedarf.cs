/*
 * Compares net income with the pension need today and at retirement in a stacked 3D column chart.
 * setData builds three columns of bars whose unused series are set to 0, and setChart puts the
 * legend on the right and formats amounts in whole euros.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;

using EvraRia.Util;

namespace Common_Base.Charting.Stack3DColumnChart
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für Stack3DColumnChartRentenbedarf.
	/// </summary>
	[ToolboxItem(true)]
	public class Stack3DColumnChartRentenbedarf : Stack3DColumnChart, IChartRentenbedarf
	{
		#region Datenzugriff
		/// <summary>
		/// aktuellesDatum only supplies the year label, and rentenbeginnJahr is printed as the
		/// label of the third bar.
		/// </summary>
		public void setData(decimal jahresNettoeinkommen, 
            decimal rentenbedarfHeuteProJahr, 
            decimal getRentenbedarfZuRentenbeginnProJahr,
            DateTimeJN aktuellesDatum,
            int rentenbeginnJahr)
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add("Nettoeinkommen p. M.", typeof(decimal));
            dt.Columns.Add("Rentenbedarf p. M.", typeof(decimal));
			
            // Each row puts a value into only one series and 0 into the other, so each bar shows a
            // single segment instead of a real stack.
            dt.Rows.Add(new object[] {aktuellesDatum.getYear().ToString(), jahresNettoeinkommen, 0 });
            // This row uses the same year label as the first one, so two bars in a row carry the
            // current year.
            dt.Rows.Add(new object[] { aktuellesDatum.getYear().ToString(), 0, rentenbedarfHeuteProJahr });
            dt.Rows.Add(new object[] { rentenbeginnJahr.ToString(), 0, getRentenbedarfZuRentenbeginnProJahr });
            this.DataSource = dt;
			this.DataBind();
		}
		#endregion

		#region Chart einstellen
		public override void setChart()
		{
			base.setChart();
			this.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right;
			// Amounts are rounded to whole euros, for example 1,234.56 shows as "1,235 €".
			this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
		}
		#endregion
	}
}
