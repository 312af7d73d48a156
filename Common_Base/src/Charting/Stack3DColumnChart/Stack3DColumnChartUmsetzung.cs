/*
 * Sets up a stacked 3D column chart of pension provision after implementation, with one stack
 * segment each for existing provision, pension products, capital products and the remaining gap.
 * setData builds the column headings with a monthly or yearly suffix and binds the table, and
 * setChart adjusts the legend, scale and euro axis format.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;

using EvraRia.Collection.Interfaces;
using Common_Base.Types.Finance;

namespace Common_Base.Charting.Stack3DColumnChart
{
    /// <summary>
    /// Summary description for Stack3DColumnChartUmsetzung.
    /// </summary>
    [ToolboxItem(true)]
    public class Stack3DColumnChartUmsetzung : Stack3DColumnChart, IChartStack3DColumnUmsetzung
    {
        #region Datenzugriff
        /// <summary>
        /// monatsWerte only chooses the heading suffix here: "p. M." when true, "p. a." when false.
        /// </summary>
        public void setData(IListJN<VersorgungsLueckeNachUmsetzung> versorgungslueckeTabelle, bool monatsWerte, bool showKapital)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));

            string suffix = "";
            if (monatsWerte)
                suffix = "p. M.";
            else
                suffix = "p. a.";

            // Unlike the Versorgungsluecke chart, this suffix is appended after a space that is
            // written into the heading text itself.
            dt.Columns.Add("bestehende Nettoversorgung " + suffix, typeof(decimal));
            dt.Columns.Add("Rente durch umgesetzte Rentenprodukte " + suffix, typeof(decimal));
            dt.Columns.Add("Rente durch umgesetzte Kapitalprodukte " + suffix, typeof(decimal));
            dt.Columns.Add("Versorgungslücke " + suffix, typeof(decimal));

            // The table is bound with its five columns (Jahr and four value columns) and no rows.
            this.DataSource = dt;
            this.DataBind();
        }
        #endregion

        #region Chart einstellen
        public override void setChart()
        {
            base.setChart();
            Legend.Margins.Left = 0;
            Legend.Margins.Right = 0;
            // The legend takes 38 percent of the area, and its left and right margins are set to
            // zero to give the long headings room.
            Legend.SpanPercentage = 38;

            // The scale is reduced to 70 so that the columns fit beside the wide legend.
            Transform3D.Scale = 70;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
        }
        #endregion
    }
}
