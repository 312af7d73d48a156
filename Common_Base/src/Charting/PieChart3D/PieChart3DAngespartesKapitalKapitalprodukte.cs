/*
 * Shows a two-slice pie of after-tax returns against paid contributions. setChart adds a bottom
 * legend and a two-color palette on top of the base pie setup.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.PieChart3D
{
    [ToolboxItem(true)]
    public class PieChart3DAngespartesKapitalKapitalprodukte : PieChart3D, IChartAngespartesKapital3DPieKapitalprodukte
    {
        public void SetData(decimal ertragnachsteuern, decimal geleisteteBeitraege)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Value", typeof(decimal));

            // The row labels are fixed texts. Both amounts go into the table as passed, with no
            // check on their sign.
            dt.Rows.Add("Erträge nach Steuern", ertragnachsteuern);
            dt.Rows.Add("geleistete Beiträge", geleisteteBeitraege);

            DataSource = dt;
            DataBind();
        }
        public override void setChart()
        {
            base.setChart();
            Legend.Location = LegendLocation.Bottom;

            ColorModel.ModelStyle = ColorModels.CustomLinear;
            ColorModel.CustomPalette = new System.Drawing.Color[] {  ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE()};
        }
    }
}
