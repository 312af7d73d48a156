/*
 * Builds a fixed table of probabilities for four age groups, split into men and women, and binds
 * it to the column chart; setChart sets the legend, tooltips, axes and a two-colour palette.
 * SetData and setChart are independent, so the chart shows this data only after SetData has been
 * called.
 */
using System;
using System.ComponentModel;
using Common_Base.Charting.Interfaces;
using System.Windows.Forms;
using System.Data;
using Common_Base.Charting.ColumnChart;
using Common_Base.Config;
using Infragistics.UltraChart;
using System.Drawing;
using Infragistics.UltraChart.Shared.Styles;




namespace Common_Base.Charting.ColumnChart
{
    [ToolboxItem(true)]
    public class ColumnChartBUWahrscheinlichkeit : ColumnChart, IChartBUWahrscheinlichkeit

    {

        /// <summary>
        /// setzt die Daten für die Balkeneigenschaften des Diagrammes
        /// </summary>
        public void SetData()
        {
            // The values are hard-coded fractions, not percentages; the percent format strings in
            // setChart turn them into percent labels.
            DataTable columnData = new DataTable();

            columnData.Columns.Add("Altersgruppe", typeof(String));
            columnData.Columns.Add("Wahrscheinlichkeit Männer", typeof(decimal));
            columnData.Columns.Add("Wahrscheinlichkeit Frauen", typeof(decimal));

            columnData.Rows.Add("20-Jährige", 0.43, 0.38);
            columnData.Rows.Add("30-Jährige", 0.41, 0.37);
            columnData.Rows.Add("40-Jährige", 0.39, 0.35);
            columnData.Rows.Add("50-Jährige", 0.34, 0.29);
            this.DataSource = columnData;
			this.Data.SwapRowsAndColumns = false;
            this.DataBind();
        }


        /// <summary>
        /// konfiguriert die Eigenschaften des Diagramms
        /// </summary>
        public override void setChart()
        {
            // The base setup runs first, so each setting below overrides whatever the base chart
            // had applied.
            base.setChart();

            this.Legend.Location = LegendLocation.Bottom;
            this.Legend.Margins.Left = 270;
            this.Tooltips.Display = TooltipDisplay.MouseMove;
            // The % in the format multiplies by 100, so 0.43 is shown as 43.00 %.
            this.Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";

            this.Axis.X.Extent = 25;
            // Per-item X labels are hidden while series labels stay visible.
            this.Axis.X.Labels.Visible = false;
            this.Axis.X.Labels.SeriesLabels.Visible = true;
            this.Axis.Y.Extent = 50;
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
            this.ColorModel.ModelStyle = ColorModels.CustomLinear;
            // Both palette colours come from the configured visual style, and the cast requires
            // those getters to return Color values.
            this.ColorModel.CustomPalette = new Color[] { (Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(), (Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU() };



        }

        
    }
}
