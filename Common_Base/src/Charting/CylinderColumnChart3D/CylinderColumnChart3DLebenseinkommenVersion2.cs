/*
 * Variant of the life income chart that keeps the bound table so setChart can size the palette
 * from it. setData stores the table and binds it with rows and columns swapped. setChart reads its
 * column count, so setData must be called first. The remaining setup places the legend below,
 * turns the X labels vertical and formats values in euros.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_Base.Charting.CylinderColumnChart3D
{

	[ToolboxItem(true)]
	public class CylinderColumnChart3DLebenseinkommenVersion2 : CylinderColumnChart3D, IChartLebenseinkommenVersion2
	{

        private DataTable dataTable;

        public void setData(DataTable dataTable1)
        {
            dataTable = dataTable1;
            this.Data.SwapRowsAndColumns = true;
            this.DataSource = dataTable;
			this.DataBind();
		}
		
		public override void setChart()
        {
            base.setChart();			
			

            IListJN<System.Drawing.Color> farbpalette = new ListJN<System.Drawing.Color>();
            // With more than two columns the WEINROT color leads the palette. For example, three
            // columns give WEINROT then STEUERERSPARNIS, while two columns give only
            // STEUERERSPARNIS.
            if (dataTable.Columns.Count > 2)
            {
                farbpalette.add((System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT());
            }
            farbpalette.add((System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS());

            this.ColorModel.CustomPalette = farbpalette.toArray();

			this.Legend.Location = LegendLocation.Bottom;
            this.Legend.Margins.Top = 30;

            this.Axis.X.Labels.Orientation = TextOrientation.Custom;
            this.Axis.X.Labels.OrientationAngle = -90;

            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            this.Axis.Z.Labels.Visible = false;

            this.Tooltips.Display = TooltipDisplay.MouseMove;
            this.Tooltips.FormatString = this.Axis.Y.Labels.ItemFormatString;

            this.Transform3D.YRotation = 0;
            this.Transform3D.ResetScale();
	
		}
	}
}
