/*
 * Plots two cylinders on a percent scale: a reference column for "Barwert Nettobeiträge" and the
 * wirkungsgrad for "Barwert Nettorenten". setData builds and binds the two-row table. setChart
 * first runs the shared cylinder setup. It then hides the legend and the X labels, shows the names
 * on the Z axis and formats values as percentages. When an application context exists, it also
 * colors the columns with one configured blue.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Application;
using Common_Base.Config;

namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderColumnChart3DAngespartesKapitalWirkungsgrad : CylinderColumnChart3D, IChartAngespartesKapitalWirkungsgrad
    {
        public void setData(decimal wirkungsgrad, decimal summebarwertnettobeitrag)
        {
            DataTable dataList = new DataTable();
            dataList.Columns.Add("Bezeichnung", typeof(string));
            dataList.Columns.Add("Wert", typeof(decimal));

            // The reference is 1 whenever the contribution sum is positive and 0 otherwise. With
            // the % format, 1 is labeled 100 %, so a wirkungsgrad of 1.25 shows as 125 % beside
            // it.
            if (summebarwertnettobeitrag > 0) dataList.Rows.Add(new object[] { "Barwert\nNettobeiträge", 1 });
            else dataList.Rows.Add(new object[] { "Barwert\nNettobeiträge", 0 });

            dataList.Rows.Add(new object[] { "Barwert\nNettorenten", wirkungsgrad});		


            this.DataSource = dataList;
            this.DataBind();
        }

        public override void setChart()
        {
            base.setChart();

            this.Legend.Visible = false;

            this.Axis.X.Labels.Visible = false;

            this.Axis.Y.Extent = 100;
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0. %>";
            this.Axis.Y.Labels.LabelStyle.Dx = -10;

            this.Axis.Z.Labels.Visible = true;
            this.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            this.Axis.Z.Labels.OrientationAngle = 0;

            this.Axis.Z.Labels.LabelStyle.Dx = -20;
            this.Axis.Z.Labels.LabelStyle.Dy = 8;

            // Without an application context the configured color is not read, and the custom
            // palette keeps whatever it already held.
            if (AppContextProvider.getApplicationContext() != null)
                this.ColorModel.CustomPalette = (new System.Drawing.Color[] { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() });

            this.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;

            // Tooltips aktivieren
            this.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.MouseMove;
            // This reads the Y format set above, so it must stay after that assignment for the
            // tooltips to show the same percentage.
            this.Tooltips.FormatString = this.Axis.Y.Labels.ItemFormatString;
        }
    }
}
