/*
 * Shows a fixed two-row, four-column table as a 3D line chart. setData takes no input and binds
 * the same hard-coded table on every call. setChart sets the title, a fixed view and a two-color
 * palette after the base 3D line setup.
 */
using System.ComponentModel;
using System.Data;
using System.Drawing;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.LineChart3D
{
    [ToolboxItem(true)]
    public class LineChart3DKrankentagegeldRisiken : LineChart3D, IChartKrankentagegeldRisiken
    {
        public override void setChart()
        {
            base.setChart();
            this.Text = "Krankengeldfälle dauern immer länger";
            Legend.Margins.Top = 75;
            Axis.Z.Labels.Visible = false;
            Transform3D.Scale = 80;
            Transform3D.XRotation = 120;
            Transform3D.YRotation = 0;
            ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(), ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };
            ColorModel.ModelStyle = ColorModels.CustomLinear;
        }
        public void setData()
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bez", typeof(string));
            dt.Columns.Add("2006", typeof(int));
            dt.Columns.Add("2007", typeof(int));
            dt.Columns.Add("2008", typeof(int));
            dt.Columns.Add("2009", typeof(int));


            // The values are fixed in code. Each row may carry at most one value per numeric
            // column, since Rows.Add throws ArgumentException when given more values than the
            // table has columns.
            dt.Rows.Add("Frauen", 83, 89, 92, 102);
            dt.Rows.Add("Männer", 82, 83, 85, 97);
            DataSource = dt;
            DataBind();
        }
    }
}
