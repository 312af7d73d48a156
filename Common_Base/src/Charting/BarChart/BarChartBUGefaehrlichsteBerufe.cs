/*
 * Shows a fixed table of occupations with their share values as a single-colour bar chart. setData
 * builds the table and binds it. setChart adds percentage tooltips, a custom X range up to 0.7, a
 * wide Y label area and a one-colour palette on top of the bar chart defaults.
 * BarChartBuUngefaehrlichsteBerufe reuses this whole setup and overrides only the data and two
 * layout values.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Config;

namespace Common_Base.Charting.BarChart
{
    /// <summary>
    /// BarChartBUGefaehrlichsteBerufe.
    /// </summary>
    [ToolboxItem(true)]
    public class BarChartBUGefaehrlichsteBerufe : BarChart, IChartBUGefaehrlichsteBerufe
    {
        /// <summary>
        /// setzt die Werte des Chart mit Bu gefährlichste Berufe.
        /// </summary>
        public virtual void setData()
        {
            // The Wert column is typed decimal, so the rows added with double literals such as
            // 0.3749 are converted and stored as decimal, like the m-suffixed ones.
            DataTable dt = new DataTable();

            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Wert", typeof(decimal));

            //update am 17.01.2011
            dt.Rows.Add("Stauer", 0.3749);
            dt.Rows.Add("Bäcker", 0.3759);
            dt.Rows.Add("Sonstige Bauhilfsarbeiter", 0.3761);
            dt.Rows.Add("Isolierer", 0.3807);
            dt.Rows.Add("Sprengmeister", 0.3810);
            dt.Rows.Add("Stukkateure, Verputzer", 0.3812);
            dt.Rows.Add("Maurer", 0.3837);
            dt.Rows.Add("Zimmerer", 0.3839);
            dt.Rows.Add("Fliesenleger", 0.3998);
            dt.Rows.Add("Estrichleger", 0.4057m);
            dt.Rows.Add("Fleisch-/ Wurstwarenhersteller", 0.4177m);
            dt.Rows.Add("Pflasterer", 0.4181m);
            dt.Rows.Add("Bergleute", 0.5006m);
            dt.Rows.Add("Dachdecker", 0.5126m);
            dt.Rows.Add("Gerüstbauer", 0.5218m);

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
            // This replaces the euro tooltip format set in UltraChartExt with a percent format, so
            // 0.5218 shows as 52.18 %.
            Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";

            Axis.X.RangeType = AxisRangeType.Custom;
            // The largest value, 0.5218 for Gerüstbauer, stays inside this maximum of 0.7.
            Axis.X.RangeMax = 0.7;

            this.Axis.Y.Labels.ClipText = false;
            this.Axis.Y.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            this.Axis.Y.TickmarkStyle = AxisTickStyle.DataInterval;
            this.Axis.Y.ResetTickmarkPercentage();
            // Y labels are not clipped, and 165 is reserved for them, which leaves room for long
            // names such as Fleisch-/ Wurstwarenhersteller.
            this.Axis.Y.Extent = 165;

            //ColorModel settings
            ColorModel.ModelStyle = ColorModels.CustomLinear;
            // With a one-entry palette, every bar takes the getChartColorBLAU colour. In grayscale
            // report mode, setReportChart divides 255 by the palette length of 1 and turns that
            // single colour into black (0, 0, 0).
            this.ColorModel.CustomPalette = new System.Drawing.Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU() };
        }
    }
}
