/*
 * Compares two year-by-year percentage series, such as inflation and pension increases, as a 3D
 * spline area chart. setData merges the two lists by index into one table whose column names are
 * the series names, and setChart formats the axes as percentages and adds a note below the chart.
 */
using System.Data;
using System.ComponentModel;
using Common_Base.Charting.SplineAreaChart3D;
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;
using Common_Base.Charting.Interfaces;
using System.Drawing;

namespace Common_Base.Charting.SplineAreaChart3D
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für SplineAreaChart3DDetailInfoInflationRentensteigerung.
	/// </summary>
	[ToolboxItem(true)]
    public class SplineAreaChart3DDetailInfoInflationRentensteigerung : SplineAreaChart3D, IChartDetailInfoInflationRentensteigerung
    {
        /// <summary>
        /// The series names become column names, so two equal names make Columns.Add throw a
        /// duplicate-name exception.
        /// </summary>
        public void setData(string chartCaption, IListJN<KeyValuePair<decimal, decimal>> valuesBar1, IListJN<KeyValuePair<decimal, decimal>> valuesBar2, string nameBar1, string nameBar2, string textXAxes)
		{
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add(nameBar1, typeof(decimal));
            dt.Columns.Add(nameBar2, typeof(decimal));


            // Stops at the shorter list: with 3 and 5 entries, only 3 rows are built and the extra
            // entries of the longer list are dropped.
            for (int i = 0; i < valuesBar1.size() && i < valuesBar2.size(); i++)
            {
                // The year label is taken only from the first list's Key and is stored as text in
                // the string column; the second list's Keys are ignored.
                dt.Rows.Add(new object[] { valuesBar1.get(i).Key, valuesBar1.get(i).Value, valuesBar2.get(i).Value});
            }

            DataSource = dt;
			this.DataBind();
		}

        #region Chart einstellen

        public override void setChart()
        {
            base.setChart();

            // Sets the legend's share of the chart before the base legend location override below.
            this.Legend.SpanPercentage = 30;

            base.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right;

            base.Axis.X.Extent = 10;

            // The values are fractions: 0.025 is shown as "2.50 %".
            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";

            // The Z axis is hidden because the two series are shown as areas side by side.
            base.Axis.Z.Visible = false;

            base.TitleBottom.HorizontalAlign = StringAlignment.Near;
            // This fixed German note is always shown below the chart.
            base.TitleBottom.Text = "Hinweis: Zukünftige Veränderungen der Inflationsrate und der Rentensteigerung können von der Vergangenheitswerten zur Inflations- und Rentenentwicklung abweichen.";
        }
        #endregion
    }
}
