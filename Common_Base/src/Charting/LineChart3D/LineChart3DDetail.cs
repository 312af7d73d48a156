/*
 * Draws two yearly series as a 3D line chart with percent formatting and a caption. setData joins
 * the two lists by index into one table, taking each year from the first list. setChart(string)
 * runs the normal setChart chain first and then applies its own legend, tooltip, axis and title
 * settings on top.
 */
using System.ComponentModel;
using System.Data;
using System.Drawing;
using Common_Base.Charting.Interfaces;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.LineChart3D
{
    [ToolboxItem(true)]
    public class LineChart3DDetail : LineChart3D, IChartInflationLineChart
    {
        public void setData(IListJN<BetragDatum> valuesLine1, IListJN<BetragDatum> valuesLine2, string nameLine1, string nameLine2)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            // Both series names become column names, so passing the same name twice makes
            // DataTable throw DuplicateNameException.
            dt.Columns.Add(nameLine1, typeof(decimal));
            dt.Columns.Add(nameLine2, typeof(decimal));

            // Rows stop at the shorter list, so surplus entries of the longer list are not drawn.
            for (int i = 0; i < valuesLine1.size() && i < valuesLine2.size(); i++)
                dt.Rows.Add(valuesLine1.get(i).getJahr(), valuesLine1.get(i).getValue(), valuesLine2.get(i).getValue());

            DataSource = dt;
            DataBind();
        }
        public void setChart(string caption)
        {
            setChart();            
            Legend.Location = LegendLocation.Bottom;
            Tooltips.Display = TooltipDisplay.MouseMove;
            // The percent format multiplies by 100, so a stored 0.025 is shown as 2.50 %.
            Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            Axis.Z.Labels.Visible = false;
            Transform3D.Scale = 90;
            TitleTop.Margins.Bottom = 9;
            TitleTop.Text = caption;
            TitleTop.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 12);
        }
    }
}
