/*
 * Configures Infragistics UltraChart controls for printing. Each public static method takes a
 * chart the caller already owns and a DataTable. It sets the chart type, axes, 3D view, legend,
 * tooltips and colours, binds the table, and returns the same chart instance. The methods share no
 * mutable state; the one shared object is the static FontChart, which only chartKV uses. Every
 * public method runs in the same order: appearance settings first, then DataSource and DataBind,
 * then the optional black-and-white pass, so the monochrome step sees every colour assignment the
 * method made. Colours come either from ColorModel.CustomPalette or from skin paint elements
 * appended through setFarbeOhneVerlauf, using colour getters inherited from the base class.
 */
using System.Data;
using System.Windows.Forms;
using System.Drawing;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources;
using Common_Base.Charting.ChartUtil;

namespace DrateMex.BIO.Print
{
    /// <summary>
    /// Derives from the Common_Base ChartFactory of the same name. getBlau, getSteuerersparnis,
    /// getWeinrot, SetChartColorBlackWhite and the other unqualified helpers called below are not
    /// declared in this class, and they are called from static methods, so they resolve to static
    /// members inherited from that base.
    /// </summary>
    public class ChartFactory : Common_Base.Charting.ChartUtil.ChartFactory
    {
        /// <summary>
        /// The number inside the DATA_VALUE tag is formatted with the .NET pattern, but the percent
        /// sign sits outside the tag, so it is literal text and does not scale the value. A value
        /// of 12.34 renders as 12.3 followed by a percent sign. Contrast the "#0.##%" pattern in
        /// chartZunahmePflegerisiko, where % is inside the pattern and 0.1234 becomes 12.34%.
        /// Separators follow the current culture.
        /// </summary>
        private const string FORMAT_PERCENTAGE = "<DATA_VALUE: #,##0.0 >%";
        /// <summary>
        /// Two decimals with digit grouping. 1234.5 becomes "1,234.50 €" under an English culture
        /// and "1.234,50 €" under a German one, because group and decimal marks come from the
        /// current culture.
        /// </summary>
        private const string FORMAT_EURO = "<DATA_VALUE: #,##0.00 €>";
        /// <summary>
        /// Like FORMAT_EURO but with no decimals, used for axis labels. 1234.4 becomes "1,234 €",
        /// and fractional amounts are rounded to whole euros.
        /// </summary>
        private const string FORMAT_EURO_OHNECENT = "<DATA_VALUE: #,##0 €>";

        /// <summary>
        /// Created once for the whole process. Every chart configured through chartKV references
        /// this same Font object for its legend, so it must not be disposed while any such chart is
        /// alive.
        /// </summary>
        private static readonly System.Drawing.Font FontChart = new System.Drawing.Font("Arial", 8.75F);

        /// <summary>
        /// Does not assign ChartType, so the chart keeps whatever type the caller or designer gave
        /// it. All six axes are configured in full, but only X and Y are made visible. The Y labels
        /// and tooltips use "#0.##%", which multiplies by 100, so a data value of 0.025 appears as
        /// 2.5% and a value of 2.5 would appear as 250%.
        /// </summary>
        public static Infragistics.Win.UltraWinChart.UltraChart chartZunahmePflegerisiko(Infragistics.Win.UltraWinChart.UltraChart chart, System.Data.DataTable dt, bool blackWhite)
        {
            // Declarations 
            Infragistics.UltraChart.Resources.Appearance.GradientEffect GradientEffectDataPoints = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            // One Font object shared by the labels of every axis, the legend and the bottom title
            // in this call. The top title gets its own new Font with the same face and size.
            System.Drawing.Font LabelFont = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);

            //Skalierung
            chart.BackColor = System.Drawing.Color.White;

            //Axis
            chart.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));

            // Extent reserves room beside the axis for its labels. X item labels are switched off
            // below, so this space stays mostly empty unless they are turned on again.
            chart.Axis.X.Extent = 20;
            chart.Axis.X.Labels.Font = LabelFont;
            chart.Axis.X.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            chart.Axis.X.Labels.SeriesLabels.Font = LabelFont;
            chart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            // The X axis line and its major gridlines stay visible, but its item labels are
            // hidden. The X label formatting above therefore only shows if this is set to true.
            chart.Axis.X.Labels.Visible = false;
            chart.Axis.X.LineThickness = 1;
            chart.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.X.MinorGridLines.Visible = false;
            chart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.X.Visible = true;
            chart.Axis.X2.Labels.Font = LabelFont;
            chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            chart.Axis.X2.Labels.SeriesLabels.Font = LabelFont;
            chart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.X2.LineThickness = 1;
            chart.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.X2.MinorGridLines.Visible = false;
            chart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.X2.Visible = false;
            chart.Axis.Y.Extent = 20;
            chart.Axis.Y.Labels.Font = LabelFont;
            chart.Axis.Y.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            // The percent sign is inside the .NET pattern, so the value is multiplied by 100 and
            // printed with up to two decimals. 0.1234 becomes 12.34% and 0.5 becomes 50%.
            chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:#0.##%>";
            chart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Y.Labels.SeriesLabels.FormatString = "";
            chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            chart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y.LineThickness = 1;
            chart.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Y.MinorGridLines.Visible = false;
            chart.Axis.Y.TickmarkInterval = 50;
            chart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.Y.Visible = true;
            chart.Axis.Y2.Labels.Font = LabelFont;
            chart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            // This pattern has no percent sign, so it does not scale by 100 as Y does. Y2 labels
            // are switched off and the axis is invisible, so it only matters if Y2 is turned on.
            chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            chart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Y2.Labels.SeriesLabels.Font = LabelFont;
            chart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Y2.Labels.Visible = false;
            chart.Axis.Y2.LineThickness = 1;
            chart.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Y2.MinorGridLines.Visible = false;
            chart.Axis.Y2.TickmarkInterval = 50;
            chart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.Y2.Visible = false;
            chart.Axis.Z.Labels.Font = LabelFont;
            chart.Axis.Z.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Z.Labels.SeriesLabels.Font = LabelFont;
            chart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z.LineThickness = 1;
            chart.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Z.MinorGridLines.Visible = false;
            chart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.Z.Visible = false;
            chart.Axis.Z2.Labels.Font = LabelFont;
            chart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z2.Labels.ItemFormatString = "<ITEM_LABEL>";
            chart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Z2.Labels.SeriesLabels.Font = LabelFont;
            chart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Black;
            chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            chart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            chart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Custom;
            chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.Z2.LineThickness = 1;
            chart.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            chart.Axis.Z2.MinorGridLines.Visible = false;
            chart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            chart.Axis.Z2.Visible = false;

            //Darstellung
            chart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            // Zero thickness draws no frame around the chart.
            chart.Border.Thickness = 0;
            // CustomLinear takes its colours from CustomPalette, which is assigned further down.
            // That palette must be in place before DataBind.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            // Appends to the Effects collection without clearing it. Configuring the same chart
            // twice through this method therefore leaves two gradient effects attached.
            chart.Effects.Effects.Add(GradientEffectDataPoints);
            chart.Legend.BackgroundColor = System.Drawing.Color.Empty;
            chart.Legend.BorderColor = System.Drawing.Color.Empty;
            chart.Legend.Font = LabelFont;
            // The legend takes 20 percent of the chart area.
            chart.Legend.SpanPercentage = 20;
            chart.Legend.Visible = true;
            chart.TitleBottom.Font = LabelFont;
            chart.TitleBottom.HorizontalAlign = System.Drawing.StringAlignment.Near;
            // Bottom title with the data source, left-aligned, in the shared label font.
            chart.TitleBottom.Text = "Quelle: Statistisches Bundesamt, Pflegebedürftige heute und in Zukunft";
            chart.TitleTop.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            chart.TitleTop.Text = "Anteil pflegebedürftiger Personen an der Bevölkerung:";
            // Uses the same percent pattern as the Y axis, so hover text matches the axis scale.
            // 0.0345 shows as 3.45%.
            chart.Tooltips.FormatString = "<DATA_VALUE:#0.##%>";
            chart.Tooltips.HighlightFillColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(140)))), ((int)(((byte)(126)))));
            chart.Tooltips.HighlightOutlineColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(140)))), ((int)(((byte)(126)))));
            // No external tooltip control is attached, so the chart's built-in tooltip shows the
            // FormatString text.
            chart.Tooltips.TooltipControl = null;

            // A two-entry palette for the CustomLinear model. It is assigned after ModelStyle and
            // before binding, so the bound series draw with these colours.
            chart.ColorModel.CustomPalette = new Color[] {
                System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(31)))), ((int)(((byte)(31))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(1)))), ((int)(((byte)(14)))))};

            // Binding comes after all appearance settings. SetChartColorBlackWhite then runs last,
            // so it applies on top of the palette just assigned.
            chart.DataSource = dt;
            chart.DataBind();

            // Only when the flag is true. Otherwise the palette colours stay as set.
            if (blackWhite == true)
                SetChartColorBlackWhite(chart);

            // Returns the same reference that was passed in, not a new chart, so callers may
            // ignore the result or chain further calls on it.
            return chart;
        }

        /// <summary>
        /// 3D column chart with a whole-euro Y axis. Only the listed properties are assigned, so
        /// anything else the chart already had stays in effect. Apart from the chart text, it
        /// differs from chartBUEUGF only in legend margin and span and in the X label offset. It
        /// takes its colours from three skin paint elements rather than a palette.
        /// </summary>
        public static Infragistics.Win.UltraWinChart.UltraChart chartPflegefallAbsicherung(Infragistics.Win.UltraWinChart.UltraChart chart, System.Data.DataTable dt, bool blackWhite)
        {
            #region Allgemein

            // Y labels run vertically and use FORMAT_EURO_OHNECENT. An axis value of 50000 reads
            // "50,000 €" under an English culture.
            chart.ChartType = ChartType.ColumnChart3D;
            chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            chart.Axis.Y.Labels.ItemFormatString = FORMAT_EURO_OHNECENT;
            chart.Text = "Pflegefall-Absicherung";

            chart.Border.Color = System.Drawing.Color.Transparent;
            chart.Legend.Visible = true;
            chart.Legend.BackgroundColor = System.Drawing.Color.Transparent;
            chart.Legend.BorderColor = System.Drawing.Color.Transparent;
            // The top margin of 60 pushes the legend down, and the span of 40 gives it 40 percent
            // of the chart area.
            chart.Legend.Margins.Top = 60;
            chart.Legend.SpanPercentage = 40;
            chart.ColumnChart.ColumnSpacing = 1;

            // A fresh View3DAppearance is built and assigned as a whole. Any earlier Transform3D
            // settings on the chart are replaced, not merged.
            Infragistics.UltraChart.Resources.Appearance.View3DAppearance viewStyle = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            viewStyle.Scale = 60;
            viewStyle.XRotation = 120;
            viewStyle.YRotation = 0;
            chart.Transform3D = viewStyle;

            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.X2.Labels.Visible = false;
            chart.Axis.Y2.Labels.Visible = false;

            chart.Axis.Y.Labels.Visible = true;
            chart.Axis.X.Labels.Visible = true;
            chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            // Shifts each vertical X label 35 units left. The X extent of 40 below reserves room
            // under the axis for these labels.
            chart.Axis.X.Labels.LabelStyle.Dx = -35;

            chart.Axis.X.Extent = 40;

            // With TooltipStyle.Custom the tooltip text comes from FormatString, here FORMAT_EURO,
            // so 1234.5 shows as "1,234.50 €". It appears on mouse move, and the hovered column is
            // not highlighted.
            chart.Tooltips.Format = TooltipStyle.Custom;
            chart.Tooltips.Display = TooltipDisplay.MouseMove;
            chart.Tooltips.FormatString = FORMAT_EURO;
            chart.Tooltips.HighlightDataPoint = false;

            // Major gridlines are enabled on all six axes, including the secondary and Z axes, and
            // minor gridlines on X, Y and Z.
            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.Visible = true;
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.Visible = true;
            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.Visible = true;

            // CustomSkin draws from Skin.PEs. ApplyRowWise false makes the paint elements step
            // through the data by column rather than by row.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;
            chart.ColorModel.Skin.ApplyRowWise = false;

            // Each call appends one paint element, so the order of these three calls is the colour
            // order. The collection is not cleared first, so running this method twice on one
            // chart leaves six elements with the first three in front.
            setFarbeOhneVerlauf(chart, getBlau());
            setFarbeOhneVerlauf(chart, getUmgesetzteKapitalProdukte());
            setFarbeOhneVerlauf(chart, getGelbOrange());

            #endregion

            #region Daten

            // Binding follows the appearance setup, and the black-and-white pass comes after
            // binding so it is the last colour change.
            chart.DataSource = dt;
            chart.DataBind();

            if (blackWhite == true)
                SetChartColorBlackWhite(chart);

            #endregion

            return chart;
        }

        /// <summary>
        /// Same layout as chartPflegefallAbsicherung, including the chart text, with four
        /// differences. It takes colours from a three-entry palette instead of skin paint elements,
        /// uses a legend margin of 65 and span of 35, sets X Extent to 0, and rotates the X series
        /// labels vertically too.
        /// </summary>
        public static Infragistics.Win.UltraWinChart.UltraChart chartPflegefall(Infragistics.Win.UltraWinChart.UltraChart chart, System.Data.DataTable dt, bool blackWhite)
        {
            #region Allgemein

            chart.ChartType = ChartType.ColumnChart3D;
            chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            chart.Axis.Y.Labels.ItemFormatString = FORMAT_EURO_OHNECENT;
            chart.Text = "Pflegefall-Absicherung";

            chart.Border.Color = System.Drawing.Color.Transparent;
            chart.Legend.Visible = true;
            chart.Legend.BackgroundColor = System.Drawing.Color.Transparent;
            chart.Legend.BorderColor = System.Drawing.Color.Transparent;
            // The legend sits slightly lower and narrower than in chartPflegefallAbsicherung: a
            // top margin of 65 and 35 percent of the area.
            chart.Legend.Margins.Top = 65;
            chart.Legend.SpanPercentage = 35;
            chart.ColumnChart.ColumnSpacing = 1;

            Infragistics.UltraChart.Resources.Appearance.View3DAppearance viewStyle = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            viewStyle.Scale = 60;
            viewStyle.XRotation = 120;
            viewStyle.YRotation = 0;
            chart.Transform3D = viewStyle;

            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.X2.Labels.Visible = false;
            chart.Axis.Y2.Labels.Visible = false;

            chart.Axis.Y.Labels.Visible = true;
            chart.Axis.X.Labels.Visible = true;
            chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            // Series labels on X are also turned vertical, matching the item labels.
            chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            chart.Axis.X.Labels.LabelStyle.Dx = -35;

            // Extent 0 reserves no space under the X axis, although X labels are visible and
            // shifted 35 units left.
            chart.Axis.X.Extent = 0;

            chart.Tooltips.Format = TooltipStyle.Custom;
            chart.Tooltips.Display = TooltipDisplay.MouseMove;
            chart.Tooltips.FormatString = FORMAT_EURO;
            chart.Tooltips.HighlightDataPoint = false;

            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.Visible = true;
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.Visible = true;
            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.Visible = true;

            // This CustomSkin choice is overwritten by the CustomLinear assignment below. The last
            // ModelStyle assignment is the one in effect, so this chart takes its colours from the
            // palette, not from skin paint elements.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;
            chart.ColorModel.Skin.ApplyRowWise = false;

            // Palette order, from the inherited getters: Steuerersparnis, Weinrot, WuZrot.
            chart.ColorModel.CustomPalette = new Color[] {
                getSteuerersparnis(),
                getWeinrot(),
                getWuZrot()
            };
            // Final colour model for this chart. The palette above must already be set when
            // binding happens.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;

            #endregion

            #region Daten

            // Binding after appearance; the optional black-and-white pass follows.
            chart.DataSource = dt;
            chart.DataBind();

            if (blackWhite == true)
                SetChartColorBlackWhite(chart);

            #endregion

            return chart;
        }

        /// <summary>
        /// 3D column chart with the same settings as chartPflegefallAbsicherung except three: no
        /// chart text is set, the legend uses a top margin of 50 and 30 percent span, and X labels
        /// shift only 20 units left. Colours come from three skin paint elements appended in a
        /// fixed order.
        /// </summary>
        public static Infragistics.Win.UltraWinChart.UltraChart chartBUEUGF(Infragistics.Win.UltraWinChart.UltraChart chart, System.Data.DataTable dt, bool chartReportBU, bool blackWhite)
        {
            #region Allgemein

            chart.ChartType = ChartType.ColumnChart3D;
            chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            chart.Axis.Y.Labels.ItemFormatString = FORMAT_EURO_OHNECENT;

            // Column spacing of 1 leaves only a narrow gap between adjacent columns.
            chart.ColumnChart.ColumnSpacing = 1;

            chart.Border.Color = System.Drawing.Color.Transparent;
            chart.Legend.Visible = true;
            chart.Legend.BackgroundColor = System.Drawing.Color.Transparent;
            chart.Legend.BorderColor = System.Drawing.Color.Transparent;
            chart.Legend.Margins.Top = 50;
            chart.Legend.SpanPercentage = 30;

            Infragistics.UltraChart.Resources.Appearance.View3DAppearance viewStyle = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            viewStyle.Scale = 60;
            viewStyle.XRotation = 120;
            viewStyle.YRotation = 0;
            chart.Transform3D = viewStyle;

            chart.Axis.Z.Labels.Visible = false;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.X2.Labels.Visible = false;
            chart.Axis.Y2.Labels.Visible = false;

            chart.Axis.Y.Labels.Visible = true;
            chart.Axis.X.Labels.Visible = true;
            chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            // A smaller left shift than in the other column charts. The X extent of 40 set below
            // still reserves room for the vertical labels.
            chart.Axis.X.Labels.LabelStyle.Dx = -20;

            chart.Tooltips.Format = TooltipStyle.Custom;
            chart.Tooltips.Display = TooltipDisplay.MouseMove;
            chart.Tooltips.FormatString = FORMAT_EURO;
            chart.Tooltips.HighlightDataPoint = false;

            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.Visible = true;
            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.Visible = true;
            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.Visible = true;

            chart.Axis.X.Extent = 40;

            // Skin paint elements are appended in the order blue, UmgesetzteKapitalProdukte,
            // GelbOrange, as in chartPflegefallAbsicherung. The collection is not cleared
            // beforehand.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;
            setFarbeOhneVerlauf(chart, getBlau());
            setFarbeOhneVerlauf(chart, getUmgesetzteKapitalProdukte());
            setFarbeOhneVerlauf(chart, getGelbOrange());
            chart.ColorModel.Skin.ApplyRowWise = false;

            #endregion

            #region Daten

            // Data is bound only after all appearance settings, and the monochrome pass runs
            // afterwards.
            chart.DataSource = dt;
            chart.DataBind();

            if (blackWhite == true)
                SetChartColorBlackWhite(chart);

            #endregion

            return chart;
        }

        /// <summary>
        /// 3D doughnut chart. The label and tooltip formats are set more than once, and PieChart3D
        /// is replaced partway through, so the order of the statements decides which settings
        /// remain.
        /// </summary>
        public static Infragistics.Win.UltraWinChart.UltraChart chartKV(Infragistics.Win.UltraWinChart.UltraChart chart, System.Data.DataTable dt, bool blackWhite)
        {
            //Für Krankenversicherung

            chart.Visible = true;
            // The euro formats assigned to pie labels and tooltips here are overwritten a few
            // statements later by FORMAT_PERCENTAGE. Only the later assignment is in effect.
            chart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.DoughnutChart3D;
            chart.PieChart3D.Labels.FormatString = FORMAT_EURO;
            chart.PieChart3D.Labels.Font = FontChart;
            chart.Tooltips.FormatString = FORMAT_EURO;
            chart.Tooltips.Display = TooltipDisplay.MouseMove;
            chart.Tooltips.HighlightDataPoint = false;

            // FORMAT_PERCENTAGE prints the raw data value followed by a percent sign without
            // scaling. A row holding 12.3 shows as 12.3%, and a row holding 0.123 would show as
            // 0.1%.
            chart.Tooltips.FormatString = FORMAT_PERCENTAGE;
            chart.PieChart3D.Labels.FormatString = FORMAT_PERCENTAGE;

            chart.Legend.Font = FontChart;

            Infragistics.UltraChart.Resources.Appearance.View3DAppearance viewStyle = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();

            // Every slice is pulled out from the centre by 10 percent, and drawing starts at 90
            // degrees. The "others" slice is not broken out.
            chart.PieChart.BreakAllSlices = true;
            chart.PieChart.BreakAlternatingSlices = true;
            chart.PieChart.BreakDistancePercentage = 10;
            chart.PieChart.BreakOthersSlice = false;
            chart.PieChart.StartAngle = 90;

            // The 3D view uses full scale, a perspective of 50 and rotations of 30 and 12. The
            // object is assigned as a whole, replacing any previous Transform3D.
            viewStyle.Scale = 100;
            viewStyle.Perspective = 50;
            viewStyle.XRotation = 30;
            viewStyle.YRotation = 12;
            chart.Transform3D = viewStyle;
            // Skin-based colours: three paint elements are appended in the order blue,
            // Steuerersparnis, GelbOrange.
            chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomSkin;

            setFarbeOhneVerlauf(chart, getBlau());
            setFarbeOhneVerlauf(chart, getSteuerersparnis());
            setFarbeOhneVerlauf(chart, getGelbOrange());

            // Anfang BackColor, Border
            chart.BackColor = System.Drawing.Color.Transparent;
            // Transparent background and border, so only the doughnut and legend are drawn over
            // the page.
            chart.Border.Color = System.Drawing.Color.Transparent;
            // Ende BackColor, Border

            // Anfang Legende
            chart.PieChart3D = new PieChartAppearance();
            // Shares are never below zero, so with a threshold of -1 no slice falls under it and
            // none are merged into an Others slice.
            chart.PieChart3D.OthersCategoryPercent = -1;
            chart.Legend.Visible = true;
            chart.Legend.BackgroundColor = System.Drawing.Color.Transparent;
            chart.Legend.BorderColor = System.Drawing.Color.Transparent;
            // Legend entries are tied to percentage data. The legend is placed at the bottom with
            // a 35-unit top margin and no other margins.
            chart.Legend.DataAssociation = ChartTypeData.Percent;
            chart.Legend.Location = LegendLocation.Bottom;
            chart.Legend.Font = FontChart;
            chart.Legend.Margins.Top = 35;
            chart.Legend.Margins.Bottom = 0;
            chart.Legend.Margins.Left = 0;
            chart.Legend.Margins.Right = 0;


            // Ende Legende

            chart.DataSource = dt;
            // Binding after the appearance setup; the monochrome pass, if requested, follows.
            chart.DataBind();

            if (blackWhite == true)
                SetChartColorBlackWhite(chart);

            // Returns the chart instance that was passed in.
            return chart;
        }

        /// <summary>
        /// Start and end colour are the same, so the BackwardDiagonal gradient has nothing to blend
        /// and the element fills solid. Each call appends to Skin.PEs, which the CustomSkin model
        /// draws from. Callers therefore control colour order by call order, and nothing here
        /// removes earlier elements.
        /// </summary>
        private static void setFarbeOhneVerlauf(Infragistics.Win.UltraWinChart.UltraChart chartverlauf, Color color)
        {
            chartverlauf.ColorModel.Skin.PEs.Add(new PaintElement(color, color, GradientStyle.BackwardDiagonal));
        }
    }
}
