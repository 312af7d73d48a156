/*
 * Charts the retirement provision per year as stacked columns: net provision, tax burden and
 * social insurance contributions. setData divides every amount by 12 in monthly mode and by 1
 * otherwise, and adds a matching per-month or per-year suffix to the series names. setChart uses a
 * custom three-colour palette taken from the visual style configuration.
 */
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;
using System.Data;
namespace Common_Base.Charting.StackColumnChart
{
    [ToolboxItem(true)]
    public class StackColumnChartVersorgungssituation : StackColumnChart, IChartVersorgungssituation
    {
        public void setData(IListJN<BetragDatum> nettoversorgung, IListJN<BetragDatum> steuerbelastung, IListJN<BetragDatum> sozialversicherung, bool monatsWerte)
        {
            DataTable table = new DataTable();
            table.Columns.Add("Jahr", typeof(string));

            string versorgungWert;
            // The inputs are yearly amounts; in monthly mode 24000 becomes 2000, and in yearly
            // mode the divisor drops to 1.
            int divisor = 12;

            if (monatsWerte)
            {
                versorgungWert = " p. M.";
            }
            else
            {
                divisor = 1;
                versorgungWert = " p. a.";
            }
            // The suffix is part of the column header, so the legend shows whether the values are
            // per month or per year.
            table.Columns.Add("Nettoversorgung" + versorgungWert, typeof(decimal));
            table.Columns.Add("Steuerbelastung" + versorgungWert, typeof(decimal));
            table.Columns.Add("Sozialversicherung" + versorgungWert, typeof(decimal));
            // Only nettoversorgung sets the row count, so the other two lists need at least as
            // many entries.
            for (int i = 0; i < nettoversorgung.size(); i++)
            {
                table.Rows.Add(nettoversorgung.get(i).getJahr(),
                    nettoversorgung.get(i).getBetragswert() / divisor,
                    steuerbelastung.get(i).getBetragswert() / divisor,
                    sozialversicherung.get(i).getBetragswert() / divisor);
            }
            this.DataSource = table;
            this.DataBind();
        }

        public override void setChart() 
        {
            //Chart aussehen
            base.setChart();

            base.Legend.Location = LegendLocation.Right;
            base.Axis.X.Extent = 20;

            //Format für die Y-Achsenbeschriftung
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            Axis.Y.Extent = 40;
            Axis.Z.Extent = 0;

            // A custom skin is needed for the chart to use the palette set below.
            base.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;
            
            
            // Three colours for the three series, assigned in column order.
            base.ColorModel.CustomPalette = new System.Drawing.Color[]{
            ConfigManager.getInstance().getVisualStyle().getChartColorBLAU().getColorValue()
            ,ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT().getColorValue()
            ,ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN().getColorValue()
            };
        
        }
    }
}
