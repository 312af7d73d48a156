/*
 * Shows life income as cylinder columns from a table the caller supplies. setData binds the table
 * as given. setChart puts the legend at the bottom, turns the X labels vertical, formats values
 * and tooltips in euros and sets the Y rotation to 0. SetChart(nettolohn) runs that setup and then
 * chooses the palette from the net wage.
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
	public class CylinderColumnChart3DLebenseinkommen : CylinderColumnChart3D, IChartLebenseinkommen
	{
		public void setData(DataTable dataTable){
			this.DataSource = dataTable;
			this.DataBind();
		}
		
		public override void setChart(){
			base.setChart();			
						
			this.Legend.Location = LegendLocation.Bottom;
            this.Legend.Margins.Top = 30;

            this.Axis.X.Extent = 50;
			this.Axis.X.Labels.Orientation = TextOrientation.Custom;
			this.Axis.X.Labels.OrientationAngle = -90;

			this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
			this.Axis.Z.Labels.Visible = false;
	
			this.Tooltips.Display = TooltipDisplay.MouseMove;
			this.Tooltips.FormatString = this.Axis.Y.Labels.ItemFormatString;
			
			this.Transform3D.YRotation = 0;			
			this.Transform3D.ResetScale();
	
		}


        /// <summary>
        /// Example: a nettolohn of 2500 gives gray then red, while a nettolohn of 0 gives red
        /// alone. Without an application context, only the model style changes.
        /// </summary>
        public void SetChart(decimal nettolohn)
        {

            setChart();
            


			this.ColorModel.ModelStyle = ColorModels.CustomLinear;

			
			if(AppContextProvider.getApplicationContext() != null){
				if(nettolohn != 0)
					this.ColorModel.CustomPalette = (new System.Drawing.Color[]{(System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(),
															(System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT()});
				else
					this.ColorModel.CustomPalette = (new System.Drawing.Color[]{(System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT()});
			}

        }
			
	}
}
