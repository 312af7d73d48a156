/*
 * Configures a 3D cylinder column chart. setData binds the caller's table with rows and columns
 * swapped, and setChart lays axis, label, tooltip and colour settings over the base chart's
 * defaults. Font and palette come from the configured visual style only when an application
 * context exists.
 */
using System.ComponentModel;
using System.Drawing;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Application;
using Common_Base.Config;

namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderColumnChart3DSchwereKrankheiten : CylinderColumnChart3D, IChartSchwereKrankheiten
    {
        public void setData(DataTable dt)
        {
            this.DataSource = dt;
            // Swapped so each column of the caller's table becomes its own series.
            this.Data.SwapRowsAndColumns = true;
            // Both settings are made before DataBind, so the swap is in place when the table is
            // bound.
            this.DataBind();

        }

        public override void setChart()
        {
            // Base settings run first so that the overrides below replace them.
            base.setChart();

            this.Legend.Visible = false;
			
			this.Axis.X.MajorGridLines.Visible = false;

            this.Axis.X.Labels.Orientation = TextOrientation.Custom;
            this.Axis.X.Labels.OrientationAngle = 0;
            this.Axis.X.Labels.LabelStyle.Dx = -22;
            // Without an application context the config lookup is skipped and the labels keep
            // their current font.
            if (AppContextProvider.getApplicationContext() != null)
                this.Axis.X.Labels.Font = (System.Drawing.Font)ConfigManager.getInstance().getVisualStyle().getFontDefault();

            this.Axis.X.Labels.VerticalAlign = StringAlignment.Center;

            // Whole numbers with thousands grouping and no currency sign, e.g. 12345 shows as
            // 12,345 with the culture's separator.
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0>";
            this.Axis.Z.Labels.Visible = false;

            this.Transform3D.YRotation = 0;

            this.Tooltips.Display = TooltipDisplay.MouseMove;
            // Tooltips keep the default format rather than the axis format.
            this.Tooltips.ResetFormatString();

            this.ColorModel.ModelStyle = ColorModels.CustomLinear;
			// The palette holds a single configured colour; without a context, CustomLinear stays
			// with no palette set here.
			if(AppContextProvider.getApplicationContext() != null)
                this.ColorModel.CustomPalette = new System.Drawing.Color[] { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSchwereKrankheitenVorsorge() };
        }
    }
}
