/*
 * Plots a list of decimal key and value pairs as a 3D column chart. setData turns each pair into a
 * table row and binds the table. setChart puts the legend on top, hides the Z axis, and formats
 * the Y labels and tooltips as percentages.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using EvraRia.Collection.Interfaces;

using Common_Base.Charting.Interfaces;

namespace Common_Base.Charting.ColumnChart3D
{
    /// <summary>
    /// ColumnChart3DEntwicklungGKV.
    /// </summary>
    [ToolboxItem(true)]
    public class ColumnChart3DEntwicklungGKV : ColumnChart3D, IChartColumnEntwicklungGKV
    {
        public void setData(IListJN<System.Collections.Generic.KeyValuePair<decimal, decimal>> listeBeitragssaetze)
        {
            DataTable dt = new DataTable();

            dt.Columns.Add("jahr", typeof(string));
            dt.Columns.Add("Allgemeiner Beitragssatz", typeof(decimal));   
    
            foreach (System.Collections.Generic.KeyValuePair<decimal, decimal> kvp in listeBeitragssaetze)
            {
                // Each key becomes a string category label. Decimal keeps its scale, so 2010m
                // gives "2010" but 2010.0m gives "2010.0". An empty list binds a table with no
                // rows.
                dt.Rows.Add(kvp.Key.ToString(), kvp.Value);
            }

            DataSource = dt;
            DataBind();
        }

        public override void setChart()
        {
            base.setChart();

            this.Legend.Location = LegendLocation.Top;

            // The percent format multiplies by 100, so a value of 0.146 shows as 14.60 %.
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            this.Axis.Z.Visible = false;

            Tooltips.Display = TooltipDisplay.MouseMoveSnap;
            Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";
        }
    }
}
