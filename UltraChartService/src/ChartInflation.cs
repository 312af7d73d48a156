/*
 * Plots yearly inflation against average inflation as two lines. setChart adds percent Y labels,
 * axis spacing and a two-colour palette on top of LineChart, and setData merges two year-keyed
 * lists row by row into a DataTable and binds it.
 */
namespace UltraChartService.Factory {
    using System.Data;

    using UltraChartService.Factory.SpecificCharts;
    using ChartingFactory.Interfaces;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Shared.Styles;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;
    
    public class ChartInflation : LineChart, IChartInflation {
        public override void setChart() {
            base.setChart();
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            this.Axis.X.Margin.Far.MarginType = Infragistics.UltraChart.Shared.Styles.LocationType.Percentage;
            this.Axis.X.Margin.Far.Value = 10;
            this.Axis.X.Labels.Layout.Padding = 5;
            this.Axis.Y.Extent = 40;
            this.ColorModel.ModelStyle = ColorModels.CustomLinear;
            this.ColorModel.CustomPalette = new System.Drawing.Color[] 
                                            { (System.Drawing.Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), 
                                            (System.Drawing.Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT() };
        }

        public void setData(IListJN<KeyValuePairJN<int, decimal>> werte, IListJN<KeyValuePairJN<int, decimal>> durchschnitt) {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add("jährliche Inflation", typeof(decimal));
            dt.Columns.Add("durchschnittliche Inflation", typeof(decimal));
            // Rows follow werte; durchschnitt is read at the same index and its year keys are
            // ignored, so both lists must be in the same year order and durchschnitt must hold at
            // least as many entries.
            for (int i = 0; i < werte.size(); i++) {
                KeyValuePairJN<int, decimal> kvp1 = werte.get(i);
                KeyValuePairJN<int,decimal> kvp2 = durchschnitt.get(i);
                // Example: werte (2015, 0.005) with durchschnitt (2015, 0.012) gives the row 2015,
                // shown as 0.50 % and 1.20 %.
                dt.Rows.Add(kvp1.getKey(), kvp1.getValue(), kvp2.getValue());
            }
            this.DataSource = dt;
            this.DataBind();
        }
    }
}
