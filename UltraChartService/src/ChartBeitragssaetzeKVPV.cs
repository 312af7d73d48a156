/*
 * Draws two lines of yearly contribution rates from a list of (year, (rate1, rate2)) pairs.
 * setChart adds a percent Y axis, X tick spacing and a two-colour palette on top of LineChart.
 * setData turns the pairs into a DataTable, fixes the Y range from 0.1 up to the largest rate and
 * binds the table.
 */
namespace UltraChartService.Factory {
    using System;
    using System.Data;
    using System.Linq;
    using Common_Base.Config;

    using UltraChartService.Factory.SpecificCharts;
    using ChartingFactory.Interfaces.InputInterfaces;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Shared.Styles;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;

    public class ChartBeitragssaetzeKVPV : LineChart, IChartBeitragssaetzeKVPV {
        public override void setChart() {
            base.setChart();
            this.Axis.X.TickmarkStyle = AxisTickStyle.Percentage;
            this.Axis.X.TickmarkInterval = 2;
            this.Axis.X.Margin.Far.MarginType = Infragistics.UltraChart.Shared.Styles.LocationType.Percentage;
            this.Axis.X.Margin.Far.Value = 10;
            this.Axis.X.Labels.Layout.Padding = 5;
            this.Axis.Y.Extent = 40;
            // The percent format multiplies by 100, so rates are expected as fractions, e.g. 0.146
            // shows as 14.60 %.
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            this.ColorModel.CustomPalette= new System.Drawing.Color[] 
                                                    { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), 
                                                    (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT() };
        }

        public void setData(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues) {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add("Beitragssatz gesetzliche Krankenversicherung", typeof(decimal));
            dt.Columns.Add("Beitragssatz gesetzliche Kranken- und Pflegeversicherung", typeof(decimal));
            decimal max = 0;
            for (int i = 0; i < listGKVValues.size(); i++) {
                KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>> kvp = listGKVValues.get(i);
                // The int year key becomes the text of the Jahr column; rows follow list order.
                String row = "" + kvp.getKey();
                KeyValuePairJN<decimal, decimal> kvp1 = kvp.getValue();
                // Seeding max from the first pair instead of the initial 0 lets an all-negative
                // list still yield its true maximum; an empty list leaves max at 0.
                if (i == 0) {
                    max = Math.Max(kvp1.getKey(), kvp1.getValue());
                } else {
                    max = Math.Max(Math.Max(kvp1.getKey(), kvp1.getValue()), max);
                }
                dt.Rows.Add(row, kvp1.getKey(), kvp1.getValue());
            }
            // Example: pairs (0.146, 0.155) and (0.146, 0.1555) give max 0.1555, so the axis spans
            // 0.1 to 0.1555 and the top rate lies on the upper edge.
            this.Axis.Y.RangeType = AxisRangeType.Custom;
            this.Axis.Y.RangeMin = 0.1;
            this.Axis.Y.RangeMax = (double)(max );
            this.DataSource = dt;
            this.DataBind();
        }

    }
}
