/*
 * Binds a caller-built table to a 3D pie with a right-side legend, currency tooltips and a
 * two-color palette. The table's shape is left entirely to the caller.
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
    public class PieChart3DAusfinanzierung : PieChart3D, IChartAusfinanzierung
    {
        public void setData(System.Data.DataTable dataTable)
        {
            DataSource = dataTable;
            DataBind();
        }

        public override void setChart()
        {
            base.setChart();
            Legend.Location = LegendLocation.Right;
            // This subtracts from the current margin instead of setting it, so each further
            // setChart call moves the legend another 120.
            Legend.Margins.Right -= 120;
            Legend.SpanPercentage = 36;
            Transform3D.Scale = 100;
            ColorModel.ModelStyle = ColorModels.CustomLinear;
            // getColorValue turns each configured style entry into a Color for the palette.
            ColorModel.CustomPalette = new System.Drawing.Color[] 
            { 
                   ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT().getColorValue(), 
                   ConfigManager.getInstance().getVisualStyle().getChartColorBLAU().getColorValue()                 
            };
            Tooltips.Display = TooltipDisplay.MouseMove;
            Tooltips.FormatString = "<DATA_VALUE: #,##0.00 €>";

        }
    }
}
