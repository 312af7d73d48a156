/*
 * Shows a fixed, read-only info dialog with four tabs: Hinweise (hint texts), Statistik (a 3D line
 * chart), GKV (a chart built from a three-row table) and PKV (an image). InitializeComponent
 * creates and lays out every control, and the constructor then fills them. It fills the line chart
 * from its own data, gives ChartFactory a small DataTable for the GKV chart, and loads the PKV
 * image from the resources. Nothing the user does changes the data; the only action is closing.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

using Common_Core.Util;
using Common_UI.Util;
using Common_UI.ApplicationImplementation.Base;


using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting;
using Common_Base.Charting.LineChart3D;
using Common_Base.Charting.PieChart3D;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Enums;
using DrateMex.BIO.Print;

namespace DrateMex.BIO.ApplicationFrames.BiometrischeRisiken
{
    /// <summary>
    /// Dialog that explains protection during a long illness, with tabs for hints, sick-day
    /// statistics, a GKV survey chart and a PKV premium image.
    /// </summary>
    public class Krankentagegeld : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        #region Variables

        private System.ComponentModel.IContainer components;

        #endregion

        #region Controls

        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label4;

        #endregion

        #region Constructor, Destructor                //__________________________________________________

        /// <summary>
        /// Constructor
        /// </summary>

        #region Krankentagegeld()

        public Krankentagegeld()
        {
            // Windows Form-Designer unterstützt diesen Aufruf.
            InitializeComponent();

            this.setVisualStyle();

            // Both charts and the picture box exist only after InitializeComponent; called
            // earlier, these fields are still null.
            setChart();
            SetChartGKV();

            // The image is loaded by name. With SizeMode Zoom it is scaled into the 590x257 box
            // and keeps its aspect ratio.
            pictureBox1.Image = ResourceHelper.getResourceImage("PKVAnstiegBeitrageinnahmen.PNG");
        }
        #endregion

        #region SetChartGKV
        private void SetChartGKV()
        {
            DataTable table = new DataTable("Pfegefall-Absicherung");
            // ChartFactory gets the labels from the "Bezeichnung" column and the values from the
            // "Wert" column. The integer literals below are converted to decimal when the rows are
            // added, because that is the column's type.
            table.Columns.Add("Bezeichnung", typeof(string));
            table.Columns.Add("Wert", typeof(decimal));


            // The three shares add up to 100 (64 + 23 + 13), so each value reads as a percentage
            // of the whole.
            table.Rows.Add(new object[] { "selten", 64 });
            table.Rows.Add(new object[] { "nie", 23 });
            table.Rows.Add(new object[] { "häufig", 13 });

            // The factory's result overwrites the field, and only the control added to the GKV tab
            // in InitializeComponent is on screen.
            chartKV = ChartFactory.chartKV(chartKV, table, false);

        }
        #endregion

        #region setChart
        private void setChart()
        {
            lineChart3DKrankentagegeldRisiken1.setData();
            // The Y axis is pinned to the range 80 to 110 after setData has filled the chart.
            lineChart3DKrankentagegeldRisiken1.setChart(EnumAxis.Y, 80, 110);
        }
        #endregion
        #endregion

        #region Methods

        #region btnOk_Click(object sender, System.EventArgs e)
        /// <summary>
        /// btnAbbrechen is hidden, so this is the dialog's only close button.
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // Close disposes the dialog if it was shown non-modally. After ShowDialog, the caller
            // still owns the form.
            this.Close();
        }
        #endregion
        #region Dispose(bool disposing)

        /// <summary>
        /// base.Dispose runs whether or not disposing is true, and it disposes the child controls
        /// added in InitializeComponent.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion
        #region InitializeComponent()

        /// <summary>
        /// Long label texts come from the form's resource file through ComponentResourceManager.
        /// Each chart's settings sit between BeginInit and EndInit, so they are applied together.
        /// Each SetChildIndex call with index 0 brings that control to the front, so the last call
        /// wins. The order of z-order from front to back ends as the tab control, btnOk,
        /// btnAbbrechen, pnlHeader.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Krankentagegeld));
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement3 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement4 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect1 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.lineChart3DKrankentagegeldRisiken1 = new Common_Base.Charting.LineChart3D.LineChart3DKrankentagegeldRisiken();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.chartKV = new Infragistics.Win.UltraWinChart.UltraChart();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lineChart3DKrankentagegeldRisiken1)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chartKV)).BeginInit();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(614, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(212, 14);
            this.lblTitel.Text = "Absicherung bei einer längeren Krankheit";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(484, 517);
            this.btnAbbrechen.Text = "Schließen";
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(258, 510);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.label8);
            this.ultraTabPageControl1.Controls.Add(this.label6);
            this.ultraTabPageControl1.Controls.Add(this.label7);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(601, 440);
            // 
            // label8
            // 
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.label8.Appearance = appearance24;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(204)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.label8.Location = new System.Drawing.Point(5, 109);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(586, 22);
            this.label8.TabIndex = 36;
            this.label8.Tag = "IGNORE";
            this.label8.Text = "Zusätzlicher Hinweis! ";
            // 
            // label6
            // 
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(5, 12);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(586, 85);
            this.label6.TabIndex = 34;
            this.label6.Tag = "labelTop";
            this.label6.Text = resources.GetString("label6.Text");
            // 
            // label7
            // 
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(5, 131);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(586, 137);
            this.label7.TabIndex = 35;
            this.label7.Tag = "labelTop";
            this.label7.Text = resources.GetString("label7.Text");
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.lineChart3DKrankentagegeldRisiken1);
            this.ultraTabPageControl2.Controls.Add(this.label1);
            this.ultraTabPageControl2.Controls.Add(this.label2);
            this.ultraTabPageControl2.Controls.Add(this.label4);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(601, 440);
            // 
            // lineChart3DKrankentagegeldRisiken1
            // 
            this.lineChart3DKrankentagegeldRisiken1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement3.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement3.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.lineChart3DKrankentagegeldRisiken1.Axis.PE = paintElement3;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Labels.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.X2.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Labels.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Y2.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.ItemFormatString = "";
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.ItemFormatString = "";
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Labels.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MajorGridLines.Visible = true;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.MinorGridLines.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.Axis.Z2.Visible = false;
            this.lineChart3DKrankentagegeldRisiken1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.lineChart3DKrankentagegeldRisiken1.ColorModel.AlphaLevel = ((byte)(150));
            this.lineChart3DKrankentagegeldRisiken1.Location = new System.Drawing.Point(3, 106);
            this.lineChart3DKrankentagegeldRisiken1.Name = "lineChart3DKrankentagegeldRisiken1";
            this.lineChart3DKrankentagegeldRisiken1.Size = new System.Drawing.Size(523, 236);
            this.lineChart3DKrankentagegeldRisiken1.TabIndex = 42;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 83);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(585, 20);
            this.label1.TabIndex = 41;
            this.label1.Tag = "labelBoldBig";
            this.label1.Text = "Entwicklung der durchschnittlichen Krankheitstage im Falle einer längeren Krankhe" +
                "it:  ";
            // 
            // label2
            // 
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(5, 12);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(586, 60);
            this.label2.TabIndex = 33;
            this.label2.Tag = "labelTop";
            this.label2.Text = resources.GetString("label2.Text");
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(5, 345);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(381, 20);
            this.label4.TabIndex = 40;
            this.label4.Tag = "";
            this.label4.Text = "Quelle: Techniker Krankenkasse ";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.label9);
            this.ultraTabPageControl3.Controls.Add(this.chartKV);
            this.ultraTabPageControl3.Controls.Add(this.label3);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(601, 440);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(5, 369);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(595, 71);
            this.label9.TabIndex = 52;
            this.label9.Tag = "labelTop";
            this.label9.Text = resources.GetString("label9.Text");
            // 
            // chartKV
            // 
            this.chartKV.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement4.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.chartKV.Axis.PE = paintElement4;
            this.chartKV.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chartKV.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chartKV.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chartKV.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X.LineThickness = 1;
            this.chartKV.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.X.MajorGridLines.Visible = true;
            this.chartKV.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.X.MinorGridLines.Visible = false;
            this.chartKV.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.X.Visible = true;
            this.chartKV.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chartKV.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chartKV.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chartKV.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.X2.Labels.Visible = false;
            this.chartKV.Axis.X2.LineThickness = 1;
            this.chartKV.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.X2.MajorGridLines.Visible = true;
            this.chartKV.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.X2.MinorGridLines.Visible = false;
            this.chartKV.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.X2.Visible = false;
            this.chartKV.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chartKV.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chartKV.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chartKV.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y.LineThickness = 1;
            this.chartKV.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Y.MajorGridLines.Visible = true;
            this.chartKV.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Y.MinorGridLines.Visible = false;
            this.chartKV.Axis.Y.TickmarkInterval = 50;
            this.chartKV.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.Y.Visible = true;
            this.chartKV.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chartKV.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chartKV.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chartKV.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Y2.Labels.Visible = false;
            this.chartKV.Axis.Y2.LineThickness = 1;
            this.chartKV.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Y2.MajorGridLines.Visible = true;
            this.chartKV.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Y2.MinorGridLines.Visible = false;
            this.chartKV.Axis.Y2.TickmarkInterval = 50;
            this.chartKV.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.Y2.Visible = false;
            this.chartKV.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chartKV.Axis.Z.Labels.ItemFormatString = "";
            this.chartKV.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chartKV.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z.LineThickness = 1;
            this.chartKV.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Z.MajorGridLines.Visible = true;
            this.chartKV.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Z.MinorGridLines.Visible = false;
            this.chartKV.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.Z.Visible = false;
            this.chartKV.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chartKV.Axis.Z2.Labels.ItemFormatString = "";
            this.chartKV.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chartKV.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chartKV.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chartKV.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chartKV.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chartKV.Axis.Z2.Labels.Visible = false;
            this.chartKV.Axis.Z2.LineThickness = 1;
            this.chartKV.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chartKV.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Z2.MajorGridLines.Visible = true;
            this.chartKV.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chartKV.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chartKV.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash;
            this.chartKV.Axis.Z2.MinorGridLines.Visible = false;
            this.chartKV.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chartKV.Axis.Z2.Visible = false;
            this.chartKV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.chartKV.ColorModel.AlphaLevel = ((byte)(150));
            this.chartKV.ColorModel.ColorBegin = System.Drawing.Color.Pink;
            this.chartKV.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.chartKV.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            this.chartKV.Effects.Effects.Add(gradientEffect1);
            this.chartKV.Location = new System.Drawing.Point(1, 61);
            this.chartKV.Name = "chartKV";
            this.chartKV.Size = new System.Drawing.Size(599, 305);
            this.chartKV.TabIndex = 51;
            this.chartKV.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.chartKV.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 12);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(596, 40);
            this.label3.TabIndex = 50;
            this.label3.Tag = "labelTop";
            this.label3.Text = "Bisher mussten bereits über dreiviertel der deutschen Klinikärzte ihren Patienten" +
                " nützliche Maßnahmen aus Kostengründen vorenthalten...eine Tendenz für die Zukun" +
                "ft?";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.pictureBox1);
            this.ultraTabPageControl4.Controls.Add(this.label10);
            this.ultraTabPageControl4.Controls.Add(this.label11);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(601, 440);
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(6, 71);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(590, 257);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pictureBox1.TabIndex = 56;
            this.pictureBox1.TabStop = false;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(5, 334);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(597, 53);
            this.label10.TabIndex = 55;
            this.label10.Tag = "labelTop";
            this.label10.Text = "Quelle: Universität Bonn, WIP-Kurzanalyse 2/2016";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(5, 12);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(596, 53);
            this.label11.TabIndex = 53;
            this.label11.Tag = "labelTop";
            this.label11.Text = resources.GetString("label11.Text");
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Location = new System.Drawing.Point(5, 35);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(605, 466);
            this.ultraTabControl1.TabIndex = 42;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Hinweise";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Statistik";
            ultraTab3.Key = "gkv";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "GKV";
            ultraTab4.Key = "PKV";
            ultraTab4.TabPage = this.ultraTabPageControl4;
            ultraTab4.Text = "PKV";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(601, 440);
            // 
            // Krankentagegeld
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(614, 546);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Krankentagegeld";
            this.Text = "Biometrie-Rechner";
            this.Titel = "Absicherung bei einer längeren Krankheit";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.lineChart3DKrankentagegeldRisiken1)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chartKV)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        #endregion

        /// <summary>
        /// These controls are created in InitializeComponent. pictureBox1 and chartKV are filled
        /// afterwards in the constructor.
        /// </summary>
        private UltraLabel label1;
        private UltraLabel label6;
        private UltraLabel label7;
        private UltraLabel label8;
        private UltraLabel label3;
        private UltraChart chartKV;
        private LineChart3DKrankentagegeldRisiken lineChart3DKrankentagegeldRisiken1;
        private UltraTabControl ultraTabControl1;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl ultraTabPageControl1;
        private UltraTabPageControl ultraTabPageControl2;
        private UltraTabPageControl ultraTabPageControl3;
        private UltraTabPageControl ultraTabPageControl4;
        private UltraLabel label9;
        private UltraLabel label10;
        private UltraLabel label11;
        private PictureBox pictureBox1;
    }
}
