/*
 * Builds a two-row stacked table that compares a total protection need with the existing cover and
 * the remaining gap, then styles the chart around it. setData fills DataSource and binds it.
 * setChart calls the base setup first and then lays its legend, axis, effect and palette values
 * over that setup.
 */
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using System.Drawing;
using System.Data;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DBUVersorgungAbsicherungsbedarf : CylinderStackColumnChart3D, IChartAbsicherungsbedarf
    {
        public void setData(decimal hibliBedarf, decimal rentenhoeheWitwenrente, decimal rentenhoeheHalbwaisenrente, decimal hibliLuecke)
        {
            DataTable dt = new DataTable("testTble");
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Absicherungsbedarf", typeof(decimal));
            dt.Columns.Add("Witwen-/Witwerrente", typeof(decimal));
            dt.Columns.Add("Waisenrente", typeof(decimal));
            dt.Columns.Add("Versorgungslücke ", typeof(decimal));


            // The first row puts the whole need in its own column and zeros in the others. The
            // second row zeros the need and splits it into widow pension, orphan pension and gap,
            // so the two rows can be compared side by side.
            dt.Rows.Add("Absicherungs\nbedarf", hibliBedarf, 0, 0, 0);
            dt.Rows.Add("vorhandene\nAbsicherung", 0, rentenhoeheWitwenrente, rentenhoeheHalbwaisenrente, hibliLuecke);
            DataSource = dt;
            DataBind();
        }

        public override void setChart()
        {
            base.setChart();

            ((ColumnChart3DAppearance)ColumnChart).ColumnSpacing = 1;

            Legend.Margins.Top = -6;
            Legend.Margins.Left = 70;
            Legend.Location = LegendLocation.Bottom;
            Legend.BorderThickness = 0;

            Axis.ResetBackColor();
            Axis.X.Labels.Visible = false;
            Axis.Y.Extent = 35;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";

            // Each call adds a new effect to Effects, so calling setChart twice stacks two layered
            // gradients.
            GradientEffect effect = new GradientEffect();
            effect.Style = GradientStyle.Layered;
            Effects.Add(effect);
            ColorModel.ModelStyle = ColorModels.CustomLinear;
            ColorModel.CustomPalette = new System.Drawing.Color[] { 
                ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), //Absicherungsbedarf
                ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(), //Witwenrente
                ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU(), //Waisenrente
                ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE()}; //Versorgungslücke

            Tooltips.Display = TooltipDisplay.MouseMove;

        }
    }
}
