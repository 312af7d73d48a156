/*
 * Builds a tabbed panel of five prefilled charts, each with its source label and, on two tabs, a
 * caption. InitializeComponent creates the tab control, pages, charts and labels, and runs every
 * chart through initializeChartAppearance, which styles each axis through initializeAxis. The
 * constructor then registers key handling and visual style before filling the charts with
 * InitializeChart. DataUpdated forwards to the base class, then calls checkValidation behind a
 * flag that guards against reentrant calls. The one info button opens a fixed info box through the
 * base class.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Charting;
using Common_Base;
using TXTextControl;
using Common_UI.ButtonControls;


namespace Tool_UI.RALNODOR.ApplicationControls
{
    /// <summary>
    /// Panel with five tabs, each showing one chart and its source label. The charts are filled
    /// once in the constructor, and DataUpdated does not refill them.
    /// </summary>
    public class Berufsunfaehigkeit : UIBasis
    {
        /// <summary>
        /// Read and written only inside DataUpdated, where it is set and cleared around the update
        /// step.
        /// </summary>
        private bool updating = false;

        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Common_Base.Charting.PieChart3D.PieChart3DBerufsunfaehigkeit pieChart3DBerufsunfaehigkeit1;
        /// <summary>
        /// The only protected field, so subclasses can reach the info button; its Click is wired to
        /// btnInfoRALNODORUrsachenEU_Click in InitializeComponent.
        /// </summary>
        protected Common_UI.ButtonControls.InfoButton btnInfoRALNODORUrsachenEU;
        /// <summary>
        /// Source label of the first tab, auto-sized and placed at (2, 516) under the pie chart.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Common_Base.Charting.BarChart.BarChartBUGefaehrlichsteBerufe barChartBuGefaehrlichsteBerufe1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private Common_Base.Charting.BarChart.BarChartBuUngefaehrlichsteBerufe barChartBuUngefaehrlichsteBerufe1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        /// <summary>
        /// Unlike the other four charts, its data method is spelled SetData with a capital S, which
        /// InitializeChart has to match.
        /// </summary>
        private Common_Base.Charting.ColumnChart.ColumnChartBUWahrscheinlichkeit columnChartBUWahrscheinlichkeit1;
        private Infragistics.Win.Misc.UltraLabel label4;
        /// <summary>
        /// Caption on the fourth tab at (196, 477), separate from the source label label4.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        /// <summary>
        /// Placed at (23, 48) with height 396, so it ends at y = 444, leaving room for the caption
        /// label6 at y = 476 and the source label at y = 516.
        /// </summary>
        private Common_Base.Charting.BarChart.BarChartVersicherungsschutz barChartVersicherungsschutz1;
        private Infragistics.Win.Misc.UltraLabel label7;

        public Berufsunfaehigkeit()
        {
            // Creates every child control, applies the shared chart appearance and adds the five
            // tabs in order.
            InitializeComponent();
            // Called after InitializeComponent, so the tab control and its pages are already in
            // this control's Controls when it is passed in.
            registerKeyEventHandler(this);

            setVisualStyle();
            // Must run after InitializeComponent, because the chart fields are created there and
            // are null before it.
            InitializeChart();
        }

        /// <summary>
        /// Each chart gets its data call before its chart call.
        /// </summary>
        private void InitializeChart()
        {
            // Charts are filled in tab order, from the first tab's pie chart to the fifth tab's
            // coverage chart.
            pieChart3DBerufsunfaehigkeit1.setData();
            pieChart3DBerufsunfaehigkeit1.setChart();
            barChartBuGefaehrlichsteBerufe1.setData();
            barChartBuGefaehrlichsteBerufe1.setChart();
            barChartBuUngefaehrlichsteBerufe1.setData();
            barChartBuUngefaehrlichsteBerufe1.setChart();
            columnChartBUWahrscheinlichkeit1.SetData();
            columnChartBUWahrscheinlichkeit1.setChart();
            barChartVersicherungsschutz1.setData();
            barChartVersicherungsschutz1.setChart();
        }

        public override void DataUpdated()
        {
            base.DataUpdated();
            // Returns early while a call is already in progress. base.DataUpdated above still runs
            // in that case.
            if (updating == true)
                return;
            updating = true;

            updating = false;
            // Runs after the flag is cleared, so any DataUpdated it triggers is not skipped.
            checkValidation();
        }

        /// <summary>
        /// Only the first tab has an info button.
        /// </summary>
        private void btnInfoRALNODORUrsachenEU_Click(object sender, EventArgs e)
        {
            // Takes no information from sender or e; it always passes the same three fixed strings
            // to the base class helper openInfoBox.
            openInfoBox("InfoBUCheckUrsachenEU", "Ursachen", "Info Berufsunfähigkeit");
        }

        /// <summary>
        /// Only the designer container is disposed here. Child controls are disposed through
        /// base.Dispose.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // With disposing false the call comes from finalization, where other managed objects
            // such as the container must not be touched.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Runs on every path, whether or not a container existed, so the base class always
            // gets to release its own resources.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Shared by all five charts, including the pie chart, so they share one look. Called from
        /// InitializeComponent between BeginInit and EndInit.
        /// </summary>
        private static void initializeChartAppearance(Infragistics.Win.UltraWinChart.UltraChart chart)
        {
            // These RGB values are those of the named color Cornsilk, used for both the axis
            // background and the axis paint element.
            System.Drawing.Color cornsilk = System.Drawing.Color.FromArgb(255, 248, 220);
            chart.Axis.BackColor = cornsilk;
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            paintElement.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement.Fill = cornsilk;
            // A new PaintElement is built on each call, so no two charts share one instance.
            chart.Axis.PE = paintElement;

            // X and Y are the only visible axes. X2, Y2, Z and Z2 are hidden, and X2 and Y2 also
            // have their labels turned off.
            initializeAxis(chart.Axis.X, System.Drawing.StringAlignment.Near, "<ITEM_LABEL>",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal, false, true);
            initializeAxis(chart.Axis.X2, System.Drawing.StringAlignment.Far, "<ITEM_LABEL>",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal, true, false);
            // The format "00.##" pads to two integer digits and rounds to at most two decimals.
            // For example, 5.5 shows as "05.5", 12.345 as "12.35", and 3 as "03".
            initializeAxis(chart.Axis.Y, System.Drawing.StringAlignment.Far, "<DATA_VALUE:00.##>",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing, false, true);
            // Mirrors Y: aligned to the near side and hidden, with its labels forced off.
            initializeAxis(chart.Axis.Y2, System.Drawing.StringAlignment.Near, "<DATA_VALUE:00.##>",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing, true, false);
            // Z and Z2 get empty format strings and horizontal text on both label kinds, since
            // neither is shown.
            initializeAxis(chart.Axis.Z, System.Drawing.StringAlignment.Near, "",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal, false, false);
            initializeAxis(chart.Axis.Z2, System.Drawing.StringAlignment.Near, "",
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal,
                Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal, true, false);

            // Centers any background image the chart has instead of tiling or stretching it.
            chart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            // An alpha of 150 out of 255 draws the series at about 59% opacity.
            chart.ColorModel.AlphaLevel = ((byte)(150));
        }

        /// <summary>
        /// Applies one fixed grid and alignment style to an axis, with only alignment, format, both
        /// label orientations, label hiding and axis visibility varying per call.
        /// </summary>
        private static void initializeAxis(Infragistics.UltraChart.Resources.Appearance.AxisItem axis,
            System.Drawing.StringAlignment horizontalAlign, string itemFormatString,
            Infragistics.UltraChart.Shared.Styles.TextOrientation labelOrientation,
            Infragistics.UltraChart.Shared.Styles.TextOrientation seriesLabelOrientation,
            bool hideLabels, bool visible)
        {
            // Only item labels take the passed alignment; series labels are always centered below.
            axis.Labels.HorizontalAlign = horizontalAlign;
            axis.Labels.ItemFormatString = itemFormatString;
            // Item and series labels get separate orientations, so X can stand its item labels
            // vertically while Y turns them horizontal, and the reverse for series labels.
            axis.Labels.Orientation = labelOrientation;
            axis.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            axis.Labels.SeriesLabels.Orientation = seriesLabelOrientation;
            axis.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            axis.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            // When false, label visibility is left as it was and not forced on.
            if (hideLabels)
                axis.Labels.Visible = false;
            // Grid lines are fully opaque at 255, unlike the series, which use 150.
            axis.MajorGridLines.AlphaLevel = ((byte)(255));
            axis.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            axis.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            axis.MajorGridLines.Visible = true;
            axis.MinorGridLines.AlphaLevel = ((byte)(255));
            axis.MinorGridLines.Color = System.Drawing.Color.LightGray;
            axis.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            // Minor grid lines get a style but stay hidden. Only the dotted major lines are drawn.
            axis.MinorGridLines.Visible = false;
            // Set last, after all label and grid settings, so a hidden axis still carries the full
            // style if it is later made visible.
            axis.Visible = visible;
        }

        /// <summary>
        /// Layout stays suspended while the tab pages are built. Every source label sits at y = 516
        /// below its chart.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance infoButtonAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pieChart3DBerufsunfaehigkeit1 = new Common_Base.Charting.PieChart3D.PieChart3DBerufsunfaehigkeit();
            this.btnInfoRALNODORUrsachenEU = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.barChartBuGefaehrlichsteBerufe1 = new Common_Base.Charting.BarChart.BarChartBUGefaehrlichsteBerufe();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.barChartBuUngefaehrlichsteBerufe1 = new Common_Base.Charting.BarChart.BarChartBuUngefaehrlichsteBerufe();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.columnChartBUWahrscheinlichkeit1 = new Common_Base.Charting.ColumnChart.ColumnChartBUWahrscheinlichkeit();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.barChartVersicherungsschutz1 = new Common_Base.Charting.BarChart.BarChartVersicherungsschutz();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DBerufsunfaehigkeit1)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartBuGefaehrlichsteBerufe1)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartBuUngefaehrlichsteBerufe1)).BeginInit();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.columnChartBUWahrscheinlichkeit1)).BeginInit();
            this.ultraTabPageControl5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartVersicherungsschutz1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.pieChart3DBerufsunfaehigkeit1);
            this.ultraTabPageControl1.Controls.Add(this.btnInfoRALNODORUrsachenEU);
            this.ultraTabPageControl1.Controls.Add(this.label1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(794, 535);
            // 
            // pieChart3DBerufsunfaehigkeit1
            // 
            initializeChartAppearance(this.pieChart3DBerufsunfaehigkeit1);
            this.pieChart3DBerufsunfaehigkeit1.Location = new System.Drawing.Point(3, 3);
            this.pieChart3DBerufsunfaehigkeit1.Name = "pieChart3DBerufsunfaehigkeit1";
            this.pieChart3DBerufsunfaehigkeit1.Size = new System.Drawing.Size(768, 503);
            this.pieChart3DBerufsunfaehigkeit1.TabIndex = 7;
            // 
            // btnInfoRALNODORUrsachenEU
            // 
            infoButtonAppearance.BackColor = System.Drawing.Color.Red;
            infoButtonAppearance.ForeColor = System.Drawing.Color.Red;
            this.btnInfoRALNODORUrsachenEU.Appearance = infoButtonAppearance;
            this.btnInfoRALNODORUrsachenEU.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoRALNODORUrsachenEU.ForeColor = System.Drawing.Color.Red;
            this.btnInfoRALNODORUrsachenEU.Location = new System.Drawing.Point(749, 508);
            this.btnInfoRALNODORUrsachenEU.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoRALNODORUrsachenEU.Name = "btnInfoRALNODORUrsachenEU";
            this.btnInfoRALNODORUrsachenEU.Size = new System.Drawing.Size(22, 22);
            this.btnInfoRALNODORUrsachenEU.TabIndex = 6;
            this.btnInfoRALNODORUrsachenEU.TabStop = false;
            this.btnInfoRALNODORUrsachenEU.Tag = "infoButton";
            this.btnInfoRALNODORUrsachenEU.Click += new System.EventHandler(this.btnInfoRALNODORUrsachenEU_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(2, 516);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(685, 14);
            this.label1.TabIndex = 5;
            this.label1.Text = "Quelle: Deutsche Rentenversicherung, Rentenversicherung in Zahlen 2017, Rentenzugänge 2016 wegen verminderter Erwerbsfähigkeit";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.label2);
            this.ultraTabPageControl2.Controls.Add(this.barChartBuGefaehrlichsteBerufe1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(794, 535);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(2, 516);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(223, 14);
            this.label2.TabIndex = 6;
            this.label2.Text = "Quelle: map-report (781-783), Statista 2011";
            // 
            // barChartBuGefaehrlichsteBerufe1
            // 
            initializeChartAppearance(this.barChartBuGefaehrlichsteBerufe1);
            this.barChartBuGefaehrlichsteBerufe1.Location = new System.Drawing.Point(3, 12);
            this.barChartBuGefaehrlichsteBerufe1.Name = "barChartBuGefaehrlichsteBerufe1";
            this.barChartBuGefaehrlichsteBerufe1.Size = new System.Drawing.Size(788, 481);
            this.barChartBuGefaehrlichsteBerufe1.TabIndex = 0;
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.label3);
            this.ultraTabPageControl3.Controls.Add(this.barChartBuUngefaehrlichsteBerufe1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(794, 535);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(2, 516);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(223, 14);
            this.label3.TabIndex = 7;
            this.label3.Text = "Quelle: map-report (781-783), Statista 2011";
            // 
            // barChartBuUngefaehrlichsteBerufe1
            // 
            initializeChartAppearance(this.barChartBuUngefaehrlichsteBerufe1);
            this.barChartBuUngefaehrlichsteBerufe1.Location = new System.Drawing.Point(3, 12);
            this.barChartBuUngefaehrlichsteBerufe1.Name = "barChartBuUngefaehrlichsteBerufe1";
            this.barChartBuUngefaehrlichsteBerufe1.Size = new System.Drawing.Size(788, 481);
            this.barChartBuUngefaehrlichsteBerufe1.TabIndex = 0;
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.label5);
            this.ultraTabPageControl4.Controls.Add(this.label4);
            this.ultraTabPageControl4.Controls.Add(this.columnChartBUWahrscheinlichkeit1);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(794, 535);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(196, 477);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(440, 14);
            this.label5.TabIndex = 9;
            this.label5.Text = "Wahrscheinlichkeit, bis zur Rente mit 65 berufsunfähig zu werden, nach Altersgruppen.";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(2, 516);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(118, 14);
            this.label4.TabIndex = 8;
            this.label4.Text = "Quelle: Focus, Statista";
            // 
            // columnChartBUWahrscheinlichkeit1
            // 
            initializeChartAppearance(this.columnChartBUWahrscheinlichkeit1);
            this.columnChartBUWahrscheinlichkeit1.Location = new System.Drawing.Point(62, 38);
            this.columnChartBUWahrscheinlichkeit1.Name = "columnChartBUWahrscheinlichkeit1";
            this.columnChartBUWahrscheinlichkeit1.Size = new System.Drawing.Size(670, 481);
            this.columnChartBUWahrscheinlichkeit1.TabIndex = 0;
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.label7);
            this.ultraTabPageControl5.Controls.Add(this.label6);
            this.ultraTabPageControl5.Controls.Add(this.barChartVersicherungsschutz1);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(794, 535);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(2, 516);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(112, 14);
            this.label7.TabIndex = 11;
            this.label7.Text = "Quelle: GDV, Statista";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(192, 476);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(375, 14);
            this.label6.TabIndex = 10;
            this.label6.Text = "Verteilung des Versicherungsschutzes deutscher Haushalte im Jahr 2010.";
            // 
            // barChartVersicherungsschutz1
            // 
            initializeChartAppearance(this.barChartVersicherungsschutz1);
            this.barChartVersicherungsschutz1.Location = new System.Drawing.Point(23, 48);
            this.barChartVersicherungsschutz1.Name = "barChartVersicherungsschutz1";
            this.barChartVersicherungsschutz1.Size = new System.Drawing.Size(749, 396);
            this.barChartVersicherungsschutz1.TabIndex = 0;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl5);
            this.ultraTabControl1.Location = new System.Drawing.Point(10, 3);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(798, 561);
            this.ultraTabControl1.TabIndex = 5;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Ursachen für Erwerbsunfähigkeit";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Gefährlichste Berufe";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Ungefährlichste Berufe";
            ultraTab4.TabPage = this.ultraTabPageControl4;
            ultraTab4.Text = "BU-Wahrscheinlichkeit";
            ultraTab5.TabPage = this.ultraTabPageControl5;
            ultraTab5.Text = "Versicherungsschutz";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(794, 535);
            // 
            // Berufsunfaehigkeit
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Berufsunfaehigkeit";
            this.Size = new System.Drawing.Size(812, 569);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DBerufsunfaehigkeit1)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartBuGefaehrlichsteBerufe1)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartBuUngefaehrlichsteBerufe1)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.columnChartBUWahrscheinlichkeit1)).EndInit();
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.barChartVersicherungsschutz1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }

}
