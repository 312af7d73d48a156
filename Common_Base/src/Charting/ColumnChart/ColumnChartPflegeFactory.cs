/*
 * Fills a fixed in-memory DataTable with the share of people needing care in each five-year age
 * band, split into men and women, and styles the caller's UltraChart to show it as a two-series
 * percentage chart. The method changes the chart it is given rather than creating one. It builds
 * the table first, then sets the axes, grid lines, legend, titles and tooltips, then sets a
 * two-colour palette from the arguments. After that it binds the table and, if asked, hands the
 * chart to ChartUtil.ChartFactory for black-and-white colouring. The order of the last three steps
 * matters: the palette is in place before binding, and the optional recolouring runs last so
 * nothing after it can undo it.
 */
using System;
using System.Windows.Forms;
using System.Data;
using Infragistics.UltraChart;
using System.Drawing;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using Common_Base.Charting.ColumnChart;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Resources;

namespace Common_Base.Charting.ColumnChart
{
    public partial class ColumnChartPflegeFactory
    {


        /// <summary>
        /// Zunahme des Pflegerisikos im Alter
        /// </summary>

        public static UltraChart chartZunahmePflegerisiko(UltraChart chart, bool blackWhite, System.Drawing.Color color1, Color color2)
        {
            // Column order carries meaning here: the string column comes first and holds the
            // category text, and each decimal column after it is one series. The palette set
            // further down has exactly two entries, one per decimal column.
            DataTable columnData = new DataTable("Pflegerisiko");

            // Values in this column are the two-line age labels added below, not numbers, so the
            // chart has no numeric age scale.
            columnData.Columns.Add("alter", typeof(String));
            // The header text of each numeric column is the only place the series are named as men
            // and women. The literals added below are doubles, and the decimal column type
            // converts them as each row is added.
            columnData.Columns.Add("% der Männer", typeof(decimal));
            columnData.Columns.Add("% der Frauen", typeof(decimal));


            // The embedded CRLF splits each category label into two lines so that seven labels fit
            // under the columns.
            columnData.Rows.Add("60 bis 64\r\nJahre", 0.02, 0.02);
            columnData.Rows.Add("65 bis 69\r\nJahre", 0.03, 0.03);
            columnData.Rows.Add("70 bis 74\r\nJahre", 0.05, 0.05);
            // Rows are added in ascending age order. From this band on, the women's share is
            // larger than the men's, for example 0.11 against 0.09 here and 0.44 against 0.31 two
            // rows further down.
            columnData.Rows.Add("75 bis 79\r\nJahre", 0.09, 0.11);
            columnData.Rows.Add("80 bis 84\r\nJahre", 0.18, 0.24);
            columnData.Rows.Add("85 bis 89\r\nJahre", 0.31, 0.44);
            // Shares are fractions (0.70 means 70 %) and are rendered through the "#0.##%" format
            // strings below.
            columnData.Rows.Add("90 und\r\nmehr Jahre", 0.53, 0.70);



            // The gradient is added to the chart's effect list below; each call adds one more
            // effect, so calling this method repeatedly on the same chart stacks gradients.
            GradientEffect effect = new GradientEffect();


            // A single font instance is shared by all axis labels, the legend and the bottom
            // title.
            Font font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));

            // chart.BackColor is the surface around the plot, while Axis.BackColor, set on the
            // next line, fills the area behind the columns. FromArgb with three arguments gives a
            // fully opaque colour.
            chart.BackColor = System.Drawing.Color.White;
            chart.Axis.BackColor = System.Drawing.Color.FromArgb(255, 248, 220);
            // Extent reserves a fixed band along the X axis for its labels. The category labels
            // are two lines high because of the embedded line breaks, so they must fit in this
            // band.
            chart.Axis.X.Extent = 20;
            chart.Axis.X.Labels.Font = font;
            chart.Axis.X.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            // <ITEM_LABEL> is a placeholder that the chart replaces with each item's own label
            // text. The same pattern is repeated for X2, Z and Z2.
            chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.X.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X.Labels.Orientation = TextOrientation.Horizontal;

            chart.Axis.X.Labels.SeriesLabels.Font = font;
            chart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            // VerticalLeftFacing rotates the series label text so that it reads upward along the
            // column group.
            chart.Axis.X.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            // Item labels on X stay hidden; the category text is shown through the series labels,
            // which are set up above.
            chart.Axis.X.Labels.Visible = false;
            chart.Axis.X.LineThickness = 1;
            // An AlphaLevel of 255 is fully opaque. Every axis in this method uses the same grid
            // scheme: dotted Gainsboro major lines shown and dotted LightGray minor lines hidden.
            chart.Axis.X.MajorGridLines.AlphaLevel = 255;
            chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.X.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.AlphaLevel = 255;
            chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.X.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.X.MinorGridLines.Visible = false;
            chart.Axis.X.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.X.Visible = true;

           
            // X2 is the secondary horizontal axis. Its label and grid settings mirror X, but they
            // have no visible effect because the axis is switched off at the end of this block.
            chart.Axis.X2.Labels.Font = font;

            chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.X2.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X2.Labels.Orientation = TextOrientation.Horizontal;
            chart.Axis.X2.Labels.SeriesLabels.Font = font;
            chart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X2.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.LineThickness = 1;
            chart.Axis.X2.MajorGridLines.AlphaLevel = 255;
            chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.X2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X2.MinorGridLines.AlphaLevel = 255;
            chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.X2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.X2.MinorGridLines.Visible = false;
            chart.Axis.X2.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.X2.Visible = false;
            // Y gets the same 20 label band as X. It holds the percentage labels formatted below.
            chart.Axis.Y.Extent = 20;
            chart.Axis.Y.Labels.Font = font;
            chart.Axis.Y.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            // With "%" a value of 0.53 shows as 53%, and with "#0.##" a whole percent drops its
            // decimals.
            chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:#0.##%>";
            chart.Axis.Y.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            // The Y labels are rotated to face left, which matches the X series labels.
            chart.Axis.Y.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            // An empty FormatString gives the Y series labels no text pattern of their own.
            chart.Axis.Y.Labels.SeriesLabels.FormatString = "";
            chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            chart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y.LineThickness = 1;
            chart.Axis.Y.MajorGridLines.AlphaLevel = 255;
            chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Y.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.AlphaLevel = 255;
            chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Y.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Y.MinorGridLines.Visible = false;
            // The interval of 50 applies only where the tick style uses fixed intervals; with the
            // Smart style the chart can still pick its own spacing.
            chart.Axis.Y.TickmarkInterval = 50;
            // Smart is set after the interval, but the order of these two assignments does not
            // matter; each property simply holds its value until the chart is drawn.
            chart.Axis.Y.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.Y.Visible = true;
            // Y2 mirrors Y but stays hidden, both its labels and the axis itself.
            chart.Axis.Y2.Labels.Font = font;
            chart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            // Y2 is invisible, so this raw-number format has no effect on display.
            chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            chart.Axis.Y2.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y2.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.Y2.Labels.SeriesLabels.Font = font;
            chart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y2.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y2.Labels.Visible = false;
            chart.Axis.Y2.LineThickness = 1;
            chart.Axis.Y2.MajorGridLines.AlphaLevel = 255;
            chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Y2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y2.MinorGridLines.AlphaLevel = 255;
            chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Y2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Y2.MinorGridLines.Visible = false;
            // This interval copies the value used on Y and has no visible effect while Y2 is
            // hidden.
            chart.Axis.Y2.TickmarkInterval = 50;
            chart.Axis.Y2.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.Y2.Visible = false;
            // Z and Z2 are configured like the other axes, but their labels and the axes
            // themselves are all set to invisible, so only X and Y are drawn.
            chart.Axis.Z.Labels.Font = font;
            chart.Axis.Z.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.Z.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.Z.Labels.SeriesLabels.Font = font;
            chart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z.LineThickness = 1;
            chart.Axis.Z.MajorGridLines.AlphaLevel = 255;
            chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Z.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.AlphaLevel = 255;
            chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Z.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Z.MinorGridLines.Visible = false;
            chart.Axis.Z.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.Z.Visible = false;
            chart.Axis.Z2.Labels.Font = font;
            chart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z2.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.Z2.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z2.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.Z2.Labels.SeriesLabels.Font = font;
            chart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z2.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.Z2.LineThickness = 1;
            chart.Axis.Z2.MajorGridLines.AlphaLevel = 255;
            chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Z2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z2.MinorGridLines.AlphaLevel = 255;
            chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Z2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            chart.Axis.Z2.MinorGridLines.Visible = false;
            chart.Axis.Z2.TickmarkStyle = AxisTickStyle.Smart;
            chart.Axis.Z2.Visible = false;
            // This layout only matters when a background image is assigned, and none is assigned
            // in this method.
            chart.BackgroundImageLayout = ImageLayout.Center;
            // A thickness of 0 draws no outline around the chart.
            chart.Border.Thickness = 0;
            // The CustomLinear colour model uses the palette that is assigned after the styling,
            // one colour per series.
            chart.ColorModel.ModelStyle = ColorModels.CustomLinear;
            // This attaches the gradient created near the top of the method. Only one effect is
            // added on each call.
            chart.Effects.Effects.Add(effect);
            // Color.Empty is the unset colour value, so the legend gets no background or border
            // colour of its own here.
            chart.Legend.BackgroundColor = System.Drawing.Color.Empty;
            chart.Legend.BorderColor = System.Drawing.Color.Empty;
            chart.Legend.Font = font;
            // SpanPercentage gives the legend 20 percent of the chart's extent, which leaves the
            // rest for the plot.
            chart.Legend.SpanPercentage = 20;
            // The legend is the part that names the series. It relies on the men's and women's
            // column headers of the table.
            chart.Legend.Visible = true;
            chart.TitleBottom.Font = font;
            chart.TitleBottom.HorizontalAlign = System.Drawing.StringAlignment.Near;
            // The source note is fixed text and does not follow the data rows.
            chart.TitleBottom.Text = "Quelle: Demographie-Portal, 2015";
            // The top title gets its own Font instance with the same settings as the shared font.
            // A later change to either font object therefore does not affect the other.
            chart.TitleTop.Font = new Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            // The title ends in a colon and is fixed text, like the bottom source note.
            chart.TitleTop.Text = "Anteil pflegebedürftiger Personen an der Bevölkerung:";
            // Tooltips use the same percentage pattern as the Y labels, so hovering the women's
            // column in the 85 to 89 band shows 44%.
            chart.Tooltips.FormatString = "<DATA_VALUE:#0.##%>";
            // The highlight fill and outline use the same colour, so a hovered column shows as one
            // solid block.
            chart.Tooltips.HighlightFillColor = System.Drawing.Color.FromArgb(153, 140, 126);
            chart.Tooltips.HighlightOutlineColor = System.Drawing.Color.FromArgb(153, 140, 126);
            // Setting the tooltip control to null keeps the chart's built-in tooltip display.
            chart.Tooltips.TooltipControl = null;
            // color1 colours the men's column and color2 the women's, in column order.
            chart.ColorModel.CustomPalette = new Color[] { color1, color2 };

            // Assigning DataSource only points the chart at the table. The call below is what
            // reads the rows and columns into the chart.
            chart.DataSource = columnData;
            // Binding comes before the black-and-white conversion, so that conversion is applied
            // to the chart as it stands after binding.
            chart.DataBind();

            // When blackWhite is set, the colours passed in are overridden.
            if (blackWhite)
            {
                // The helper gets the chart after the palette is set and the data is bound.
                // Whatever colours it assigns are the last colour changes made in this method.
                ChartUtil.ChartFactory.SetChartColorBlackWhite(chart);
            }


            // The returned reference is the same instance the caller passed in, so a caller that
            // holds the original chart already sees every change made here.
            return chart;
        }
    }
}
