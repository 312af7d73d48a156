/*
 * Shows cash flow over the whole contract on one stacked chart. Contributions from the
 * accumulation phase are drawn below zero and net pensions from the payout phase above it. setData
 * first appends every accumulation year and then every payout year, so the bars appear in that
 * order. setChart adds a scrollable, zoomed X axis because the combined time span can be long.
 */
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;

using EvraRia.Collection.Interfaces;

using Common_Base;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;

using Common_Base_Calc.Types.Finance;
using System.Data;

namespace Common_Base.Charting.StackColumnChart
{
    [ToolboxItem(true)]
    public class StackColumnChartAngespartesKapitalCashFlow : StackColumnChart, IChartAngespartesKapitalStackCashFlow 
    {
        public void setData(IListJN<Ansparphase> ansparphase,  IListJN<Leistungsphase> leistungsphase, bool monatsWerte)
        {
            DataTable table = new DataTable();

            table.Columns.Add("Jahr", typeof(string));

            // Each row fills only one of these two columns and sets the other to 0, so a year
            // shows either a contribution or a pension.
            table.Columns.Add("Nettobeitrag", typeof(decimal));
            table.Columns.Add("Nettorente", typeof(decimal));

            foreach (Ansparphase ansparphaseJahr in ansparphase)
            {
                if (monatsWerte)
                {
                    // Negated so contributions plot as outflows: a monthly net contribution of 100
                    // is stored as -100.
                    table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), -ansparphaseJahr.getAnsparphaseMonatsWerte().getNettobeitrag(), 0);
                }
                else
                {
                    table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), -ansparphaseJahr.getNettobeitrag(), 0);
                }              
            }

            // Payout rows are appended after all accumulation rows, in the list's own order.
            foreach (Leistungsphase leist in leistungsphase)
            {
                if (monatsWerte)
                {
                    table.Rows.Add(leist.getAuszahlungsjahr(), 0, leist.getLeistungsphaseMonatsWerte().getNettorente());
                }
                else
                {
                    table.Rows.Add(leist.getAuszahlungsjahr(), 0, leist.getNettorente());
                }                
            }
          
          
            this.DataSource = table;
            this.DataBind();
        }

        public override void setChart()
        {
            //Chart aussehen
            base.setChart();
            //Legende unter dem Chart aus Ultrachart
            Legend.Location = LegendLocation.Bottom;

            // The scroll scale lets the user page through a long span of years instead of
            // squeezing all bars into the visible width.
            Axis.X.ScrollScale.Visible = true;
            Axis.X.ScrollScale.Scroll = 0.5;
            Axis.X.ScrollScale.Height = 10;
            Axis.X.ScrollScale.Scale = 0.3;
            // Height is assigned twice; this later value of 20 is the one that stays.
            Axis.X.ScrollScale.Height = 20;

            //Format für die Y-Achsenbeschriftung
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";

            //Größenbereich für die Beschriftung der Y-Achse
            Axis.Y.Extent = 80;
  
        }


    }
}
