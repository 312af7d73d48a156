/*
 * Draws a line chart of yearly pension increases for the western and eastern federal states.
 * setChart sets percentage tick marks, a 10 percent far margin, a two-colour palette and percent
 * labels. setData turns a list of year keys, each paired with a west and an east value, into a
 * DataTable and binds it directly.
 */
using System.Data;
using System.Drawing;

using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.SpecificCharts;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Summary description for ChartRentenanpassung.
    /// </summary>
    public class ChartRentenanpassung : LineChart, IChartRentenanpassung
    {
        public override void setChart()
        {
            base.setChart();

            base.Axis.X.TickmarkStyle = AxisTickStyle.Percentage;
            // With the percentage tick style, the interval of 2 puts a tick every 2 percent of the
            // axis range.
            base.Axis.X.TickmarkInterval = 2;

            base.Axis.X.Margin.Far.MarginType = LocationType.Percentage;
            base.Axis.X.Margin.Far.Value = 10;

            base.Axis.X.Labels.Layout.Padding = 5;
            base.ColorModel.ModelStyle = ColorModels.CustomLinear;
            base.ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT(), ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };

            base.Axis.Y.Extent = 40;
            // The % format multiplies by 100, so 0.0125 is shown as "1.25 %".
            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
        }

        public void setData(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGRVWerte)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add("Rentenerhöhung West-Bundesländer", typeof(decimal));
            dt.Columns.Add("Rentenerhöhung Ost-Bundesländer", typeof(decimal));
            foreach (KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>> k in listGRVWerte)
            {
                // The year key becomes a string so that it fills the text label column, not a
                // numeric data column.
                string jahr = k.getKey().ToString();
                KeyValuePairJN<decimal, decimal> data = k.getValue();
                decimal westBundeslaender = data.getKey();
                decimal ostBundeslaender = data.getValue();
                // Each list entry becomes one row. For example, key 1 with the pair (0.02, 0.03)
                // gives the row "1", 0.02, 0.03, in that order, matching the column order.
                dt.Rows.Add(jahr, westBundeslaender, ostBundeslaender);
            }
            // The table is set as DataSource and bound right away, without going through an
            // inherited setData.
            base.DataSource = dt;

            base.DataBind();

        }
    }
}
