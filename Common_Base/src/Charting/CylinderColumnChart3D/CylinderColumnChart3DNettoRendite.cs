/*
 * Compares products as cylinders showing either Nettorendite or Wirkungsgrad, each colored by its
 * Eignung. setData turns the list into a name/value table, builds a per-item palette and records
 * whether there is exactly one item. setChart uses that flag to lay out the Z-axis labels, so
 * setData must run first for the layout to match the data. Values and tooltips are formatted as
 * percentages with two decimals, and the chart is scaled to 60.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using EvraRia.Collection.Interfaces;

using Common_Base.Charting.Interfaces;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.VisualStyle.Util;

namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderColumnChart3DNettoRendite : CylinderColumnChart3D, IChartAuswahl
    {
        /// <summary>
        /// Set by setData and false until then, which selects the tilted label layout.
        /// </summary>
        bool textHorizontal;    // Label horizontal oder vertikal?

		public void setData(IListJN<IChartNettoRenditeAuswahlItem> liste, bool useCustomColor, Produktvergleichsauswahl produktauswahl)
		{
            DataTable dataList = new DataTable();
            dataList.Columns.Add("Bezeichnung", typeof(string));
            dataList.Columns.Add("Rendite", typeof(decimal));

            System.Drawing.Color[] c = new System.Drawing.Color[liste.size()];

            for (int i = 0; i < liste.size(); i++)
            {
                IChartNettoRenditeAuswahlItem item = liste.get(i);
                decimal wert = 0.0m;
                // Any selection other than RENDITE or WIRKUNGSGRAD leaves the value at 0.
                switch(produktauswahl)
                {
                    case Produktvergleichsauswahl.RENDITE:
                        wert = item.getNettorendite();
                        break;
                    case Produktvergleichsauswahl.WIRKUNGSGRAD:
                        wert = item.getWirkungsgrad();
                        break;
                }

                c[i] = (System.Drawing.Color)EignungUtil.getColor(item.getEignung()); 
                dataList.Rows.Add(new object[] { item.getName(), wert});
            }

            // An empty list leaves the model style and palette untouched and binds an empty table.
            if (liste.size() > 0)
            {
                // The single blue replaces every Eignung color, so all columns share it.
                if (useCustomColor && AppContextProvider.getApplicationContext() != null)
                    c = new System.Drawing.Color[] { (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };

                this.ColorModel.ModelStyle = ColorModels.CustomLinear;
				this.ColorModel.CustomPalette = c;
            }
            
			this.DataSource = dataList;
			this.DataBind();

            // A single item gets a flat label shifted left; two or more items get labels tilted by
            // -20 degrees.
            textHorizontal = liste.size() == 1;
		}


		public override void setChart()
        {
            base.setChart();

            this.Legend.Visible = false;

			this.Axis.X.Labels.Visible = false;

            this.Axis.Y.Labels.LabelStyle.Dx = -20;
			// With the % format, a value of 0.0525 is labeled 5.25 %.
			this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
			
			this.Axis.Z.Labels.Visible = true;
			this.Axis.Z.Labels.Orientation = TextOrientation.Custom;

			if(textHorizontal){
				this.Axis.Z.Labels.OrientationAngle = 0;
				this.Axis.Z.Labels.LabelStyle.Dx = -60;
			}else{
				this.Axis.Z.Labels.OrientationAngle = -20;
				this.Axis.Z.Labels.LabelStyle.Dx = -10;
				this.Axis.Z.Labels.LabelStyle.Dy = 0;
			}

			this.Transform3D.Scale = 60;

            // Tooltips aktivieren
            this.Tooltips.Display = TooltipDisplay.MouseMove;
            this.Tooltips.FormatString = this.Axis.Y.Labels.ItemFormatString;
		}
	}
}
