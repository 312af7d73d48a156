/*
 * Draws a three-row stacked comparison of statutory pension, private cover and remaining gap for
 * three levels of incapacity: occupational disability, partial inability to earn and full
 * inability to earn. setData turns the eight amounts into a table and binds it. setChart runs the
 * base setup and then styles the legend, labels and tooltips, with palette entries in the same
 * order as the four numeric columns.
 */
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;
using System.Data;
using System.Drawing;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DBUVersorgungsbedarf : CylinderStackColumnChart3D, IChartVersorgungsbedarf
    {
        public void setData(decimal rentenhoeheteilweiseBU,
            decimal teilweiseErwerbsminderungsrente,
            decimal volleErwerbsminderungsrente,
            decimal bestehendeAbsicherungBU,
            decimal bestehendeAbsicherungEU,
            decimal lueckeBU,
            decimal lueckeTeilweiseEU,
            decimal lueckeVolleEU)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("gesetzliche\nErwerbsminderungsrente", typeof(decimal));
            dt.Columns.Add("private\nBerufsunfähigkeitsrente", typeof(decimal));
            dt.Columns.Add("private\nErwerbsunfähigkeitsrente", typeof(decimal));
            dt.Columns.Add("Absicherungslücke", typeof(decimal));

            // bestehendeAbsicherungBU is repeated in all three rows. The earning-incapacity cover
            // is 0 in the first row and only appears from the second row on. Each row ends with
            // its own gap value.
            dt.Rows.Add("berufsunfähig", rentenhoeheteilweiseBU, bestehendeAbsicherungBU, 0, lueckeBU);
            dt.Rows.Add("teilweise\nerwerbsunfähig", teilweiseErwerbsminderungsrente, bestehendeAbsicherungBU, bestehendeAbsicherungEU, lueckeTeilweiseEU);
            dt.Rows.Add("voll erwerbsunfähig", volleErwerbsminderungsrente, bestehendeAbsicherungBU, bestehendeAbsicherungEU, lueckeVolleEU);

            DataSource = dt;
            DataBind();


        }

        public override void setChart()
        {
            base.setChart();


            Legend.Location = LegendLocation.Left;

            Legend.Margins.Left = -10;
            Axis.X.Labels.Orientation = TextOrientation.Custom;
            Axis.X.Labels.OrientationAngle = 0;
            Axis.X.Labels.LabelStyle.Dx = -30;
            Axis.X.Labels.LabelStyle.Dy = 10;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";

            Tooltips.Display = TooltipDisplay.MouseMove;
            // Copies the currency format assigned just above. This line must stay after that
            // assignment, or tooltips get whatever format was set before.
            Tooltips.FormatString = Axis.Y.Labels.ItemFormatString;



            ColorModel.ModelStyle = ColorModels.CustomLinear;
            ColorModel.CustomPalette = new System.Drawing.Color[] { 
                ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_RentenProdukte(),
                ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte(),
                ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE()};
        }

    }
}
