/*
 * Shows a fixed table of insurance categories with their share values as a single-colour bar
 * chart. setData builds the table and binds it. setChart adds percentage tooltips, a custom X
 * maximum, a Y label width and a one-colour palette on top of the bar chart defaults. Unlike in
 * the occupation charts, setData here is not virtual.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Config;

namespace Common_Base.Charting.BarChart
{
    /// <summary>
    /// BarChartVersicherungsschutz.
    /// </summary>
    [ToolboxItem(true)]
    public class BarChartVersicherungsschutz : BarChart, IChartVersicherungsschutz
    {
        /// <summary>
        /// setzt die Werte des Chart Versicherungsschutz.
        /// </summary>
        public void setData()
        {
            // All values are double literals, and the typed Wert column stores them as decimal.
            // They range from 0.241 (24.10 %) to 0.771 (77.10 %).
            DataTable dt = new DataTable();

            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Wert", typeof(decimal));

            //update am 17.01.2011
            dt.Rows.Add("Berufsunfähigkeit", 0.241);
            dt.Rows.Add("Private Rentenversicherung", 0.256);
            dt.Rows.Add("Lebensversicherung", 0.356);
            dt.Rows.Add("Vollkasko", 0.361);
            dt.Rows.Add("Unfallversicherung", 0.406);
            dt.Rows.Add("Rechtsschutz", 0.419);
            dt.Rows.Add("Privathaftpflicht", 0.708);
            dt.Rows.Add("Hausrat", 0.771);

            this.DataSource = dt;
            Data.SwapRowsAndColumns = true;
            DataBind();
        }

        /// <summary>
        /// 2. Ebene der Chart Darstellung.
        /// setzt die neuen Farben des Diagramm.
        /// setzt die weiteren Parameter des Diagramms.
        /// </summary>
        public override void setChart()
        {
            base.setChart();

            BarChart.BarSpacing = 1;

            Legend.Visible = false;

            Tooltips.Display = TooltipDisplay.MouseMoveSnap;
            Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";

            Axis.X.RangeType = AxisRangeType.Custom;
            // The maximum of 0.85 leaves room above the largest value, 0.771 for Hausrat. It also
            // replaces any X bound passed to setChart(axis, min, max), because this override runs
            // after that bound is set.
            Axis.X.RangeMax = 0.85;
            Axis.Y.Extent = 150;

            //ColorModel settings
            ColorModel.ModelStyle = ColorModels.CustomLinear;
            // With a single-entry palette, all bars share one colour, and that colour turns black
            // in the grayscale report mode.
            this.ColorModel.CustomPalette = new System.Drawing.Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };
        }
    }
}
