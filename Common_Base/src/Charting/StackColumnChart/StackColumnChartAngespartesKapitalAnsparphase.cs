/*
 * Turns a list of accumulation-phase years into a stacked column chart with one column per year,
 * stacking net contribution, tax saving and, depending on two flags, further subsidy parts.
 * setData builds a DataTable whose column set follows the flags and fills each row positionally,
 * then binds it to the chart. setChart layers legend and axis styling over the base chart styling.
 */
using System;
using System.Data;

using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Data.Series;

using EvraRia.Collection.Interfaces;

using Common_Base.Charting.Interfaces;
using Common_Base.Config;

using Common_Base_Calc.Types.Finance;
using System.ComponentModel;

namespace Common_Base.Charting.StackColumnChart
{
    /// <summary>
    /// A stacked column chart of saved capital in the accumulation phase, exposed to the designer
    /// toolbox.
    /// </summary>
    [ToolboxItem(true)]
    public class StackColumnChartAngespartesKapitalAnsparphase : StackColumnChart, IChartAngespartesKapital3DStackColumnAnsparphase 
    {
        /// <param name="monatsWerte">Monatsdarstellung</param>
        /// <param name="mitZulagen">sind Zulagen enthalten</param>
        /// <param name="labelTexte">Texte für die Legende</param>
        /// <param name="mitArbeitgeberfoerderung">ist staatliche Arbeitgeberförderung nach §1a EZulG mit enthalten</param>
        public void setData(IListJN<Ansparphase> liste, bool monatsWerte, bool mitZulagen, IListJN<String> labelTexte, bool mitArbeitgeberfoerderung)
        {
            DataTable table = new DataTable();

            // The year column is the category axis; every decimal column after it becomes one
            // stacked series, named by its header.
            table.Columns.Add("Jahr", typeof(string));
            // labelTexte.get(4) is always read below, so labelTexte needs at least five entries
            // whatever the flags are.
            table.Columns.Add(labelTexte.get(0), typeof(decimal));
            table.Columns.Add(labelTexte.get(1), typeof(decimal));

            if (mitZulagen)
            {
               table.Columns.Add(labelTexte.get(2), typeof(decimal));
            }
            if (mitArbeitgeberfoerderung)
            {
                table.Columns.Add(labelTexte.get(3), typeof(decimal));
            }
           
            // Added after the optional columns, so this is always the last series in the stack.
            table.Columns.Add(labelTexte.get(4), typeof(decimal));
                      

            foreach (Ansparphase ansparphaseJahr in liste)
            {
                Ansparphase wert;
                // In monthly mode the values come from the monthly view of the year, but the year
                // label below is still read from the original entry.
                if (monatsWerte)
                {
                    wert = ansparphaseJahr.getAnsparphaseMonatsWerte();
                }
                else
                {
                    wert = ansparphaseJahr;
                }
                // Cell values land in columns by position, so each branch must pass the getters in
                // the same order as the columns added above for that flag combination.
                if (mitZulagen && mitArbeitgeberfoerderung != false)
                {
                    // Both flags set gives six columns (Jahr plus labels 0 to 4), and this row
                    // supplies six values.
                    table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), wert.getNettobeitrag(), wert.getSteuerersparnis(), wert.getSonstigeFoerderung(), wert.getSozialversicherungsersparnis(), wert.getArbeitgeberFoerderung());
                }
                else if (mitZulagen)
                {
                table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), wert.getNettobeitrag(), wert.getSteuerersparnis(), wert.getSonstigeFoerderung());
                }
                else if (mitArbeitgeberfoerderung)
                {
                    table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), wert.getNettobeitrag(), wert.getSteuerersparnis(), wert.getSozialversicherungsersparnis(), wert.getArbeitgeberFoerderung());
                }
                else
                {
                table.Rows.Add(ansparphaseJahr.getEinzahlungsjahr(), wert.getNettobeitrag(), wert.getSteuerersparnis());
                }
            }
            // The table is built completely before it is bound, so DataBind sees the final column
            // set.
            this.DataSource = table;
            this.DataBind();
        }
        
         /// <summary>
         /// Hier kann das Chart gestaltet werden.
        /// </summary>
         public override void setChart()
         {
       
       
            //Chart aussehen
            base.setChart();
       
            //Legende unter dem Chart aus Ultrachart
            Legend.Location = LegendLocation.Bottom;
       
            //bei 3D wird annsonsten die Beschriftung ausgeblendet
            Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Far;

            //Format für die Y-Achsenbeschriftung
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
       
            //Größenbereich für die Beschriftung der Y-Achse
            Axis.Y.Extent = 60;
         }
    }
}
