/*
 * Draws the yearly tax savings from two laws next to the extra burden from higher statutory health
 * insurance as stacked columns. setData pairs the three series by index, reading the year from the
 * second list. setChart puts the legend at the right and formats the Y axis in whole euros.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

using EvraRia.Collection.Interfaces;

using Common_Base_Calc.Types.Finance;

using Common_Base.Charting.Interfaces;

using System.Data;

namespace Common_Base.Charting.StackColumnChart
{
    [ToolboxItem(true)]
    public class StackColumnChartErsparnisVER : StackColumnChart, IChartStackColumnErsparnisVERStack 
    {
        public void setData(IListJN<BetragDatum> listAltEinkG, IListJN<BetragDatum> listBEntlG, IListJN<BetragDatum> listBelastung) 
        {
            DataTable table = new DataTable();
            
            table.Columns.Add("Jahr", typeof(string));
            table.Columns.Add("Ersparnis aus Alterseinkünftegesetz", typeof(decimal));
            table.Columns.Add("Ersparnis aus Bürgerentlastungsgesetz", typeof(decimal));
            table.Columns.Add("Belastung durch Erhöhung GKV", typeof(decimal));

            // The loop runs to the length of the shortest of the three lists, and index i is read
            // from every list.
            for (int i = 0; i < listAltEinkG.size() && i < listBelastung.size() && i < listBEntlG.size(); i++)
            {
                // The year label comes from listBEntlG only; the three lists are assumed to line
                // up year by year at the same index.
                table.Rows.Add(listBEntlG.get(i).getJahr(),listAltEinkG.get(i).getBetragswert(),listBEntlG.get(i).getBetragswert(),listBelastung.get(i).getBetragswert());
            }
       
            this.DataSource = table;
            this.DataBind();
        }

        public override void setChart()
        {
            //Chart aussehen
            base.setChart();
            //Legende unter dem Chart aus Ultrachart
            Legend.Location = LegendLocation.Right;

            // Keeps the year labels under the columns horizontal.
            Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
     
            //Format für die Y-Achsenbeschriftung
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
 
            // Turns off row-wise colouring, so colours are not assigned per row.
            ColorModel.Skin.ApplyRowWise = false;   
        }
    }
}
