/*
 * Binds a caller-built table to a titled 3D stacked column chart about daily sickness allowance.
 * The table's columns and rows come entirely from the caller, and nothing here checks its shape
 * against the four palette entries. setChart sets the legend margins, a two-decimal currency axis
 * and a fixed 3D view after the base setup.
 */
using Infragistics.UltraChart.Resources.Appearance;
using System.Drawing;
using Common_Base.Config;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Charting.Interfaces;
using System.ComponentModel;
using System.Data;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DKrankentagegeld : CylinderStackColumnChart3D, IChartKrankentagegeld
    {
        public void setData(DataTable dt)
        {
            DataSource = dt;
            DataBind();
        }
        public override void setChart()
        {
            base.setChart();
            this.Text = "Krankentagegeld-Absicherung";
            Legend.Margins.Top = 30;
            Legend.Margins.Left = -5;
            Legend.Margins.Right = -5;
            Legend.SpanPercentage = 40;

            Axis.X.Labels.Visible = false;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
            // Replaces the base 3D view with a fixed scale and rotation for this chart.
            Transform3D.Scale = 60;
            Transform3D.XRotation = 120;
            Transform3D.YRotation = 0;
            Tooltips.Display = TooltipDisplay.MouseMove;
            ColorModel.CustomPalette = new Color[] {
                ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                ConfigManager.getInstance().getVisualStyle().getChartColorGELB(),
               ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte(), //Firmengelb
                ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT()};
        }
    }
}
