/*
 * Compares saving from today with a delayed start as two cylinders. setData binds a two-row table
 * of the two values. setChart puts the legend at the bottom and hides the X and Z labels. It
 * formats the Y axis in euros with cents and, when an application context exists, uses a blue and
 * a WEINROT palette.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;

using Common_Base.Types;
using Common_Base.Config;
using Common_Base.Application;


namespace Common_Base.Charting.CylinderColumnChart3D
{

	[ToolboxItem(true)]
	public class CylinderColumnChart3DVerzoegerterAnsparbeginn : CylinderColumnChart3D, IChartVerzoegerterAnsparbeginn
	{

		public void setData(double heute, double spaeter){
			DataTable dataList = new DataTable();
			dataList.Columns.Add("Bezeichnung", typeof(string));
            dataList.Columns.Add("Wert", typeof(decimal));			
			
			dataList.Rows.Add(new object[]{"Sparbeginn heute", heute});
			dataList.Rows.Add(new object[]{"Sparbeginn verzögert", spaeter});
			
			this.DataSource = dataList;
			this.DataBind();
		}
		
		public override void setChart(){
			base.setChart();			
	
			this.Legend.Location = LegendLocation.Bottom;
			this.Legend.Margins.Top = 0;
			
			this.ColorModel.ModelStyle = ColorModels.CustomLinear;


			// Without an application context the palette is left as it was; only the model style
			// changes.
			if(AppContextProvider.getApplicationContext() != null)
				this.ColorModel.CustomPalette = new System.Drawing.Color[]{ConfigManager.getInstance().getVisualStyle().getChartColorBLAU().getColorValue(),
															ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT().getColorValue()};
			
			// Werte in 3D Richtig anzeigen
			this.Transform3D.YRotation = 87;			
			this.Transform3D.Scale = 70;
	
			this.Axis.X.Labels.Visible = false;
			this.Axis.X.Labels.LabelStyle.Dx = -100;
			
			this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";

			this.Axis.Y.Labels.LabelStyle.Dx = -10;
			this.Axis.Z.Labels.Visible = false;
		}
	}
}
