/*
 * Shows a dialog with a pie chart, a title and a source caption, all taken from a
 * DatenDetailInfoGruendeBU object that the constructor creates itself. Controls are built first,
 * then the data object, then the chart and labels are filled from it; the OK button closes the
 * dialog.
 */
using System;

using Common_Core.Zusatzinfos;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Charting.ChartUtil;

namespace Common_UI.ApplicationFrames.Zusatzinformationen
{
    public class DetailInfoGruendeBU : UIDetailmasken
    {
        #region Instanzvariable
        private DatenDetailInfoGruendeBU mInfoData;
        #endregion

        #region Konstruktoren
        public DetailInfoGruendeBU() 
        {
            InitializeComponent();
            // InfoData must be set before drawChart and setTexte, because both read from it;
            // assigning InfoData later does not redraw the chart or labels.
            InfoData = new DatenDetailInfoGruendeBU();

            drawChart();
            setTexte();
        }
        #endregion

        #region Methoden
        private void setTexte()
        {
            lblTitel.Text = InfoData.getTextMaskCaption();
            this.lblQuelle.Text = InfoData.getTextQuelle();
        }

        private void drawChart()
        {
            // ChartFactory builds the pie from the chart caption and the reasons list, and Refresh
            // repaints the control with the new chart.
            tChartLine.Chart = ChartFactory.createPieChartDetailInfo(InfoData.getTextChartCaption(), InfoData.getListGruendeBU());
            this.tChartLine.Refresh();
        }
        #endregion

        #region Ereignismethoden
        /// <summary>
        /// The cancel button is hidden in InitializeComponent, so this is the dialog's only button
        /// that closes it.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region Eigenschaften
        public DatenDetailInfoGruendeBU InfoData
        {
            get { return this.mInfoData; }
            set { this.mInfoData = value; }
        }
        #endregion

        #region Designer generated code
        private System.ComponentModel.IContainer components;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
            this.tChartLine = new Steema.TeeChart.TChart();
            this.lblQuelle = new Infragistics.Win.Misc.UltraLabel();
            this.pnlChart = new Infragistics.Win.Misc.UltraPanel();
            this.pnlHeader.SuspendLayout();
            this.pnlChart.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(949, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(839, 547);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(425, 547);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // tChartLine
            // 
            this.tChartLine.Aspect.ColorPaletteIndex = -1;
            this.tChartLine.Aspect.ElevationFloat = 345;
            this.tChartLine.Aspect.RotationFloat = 345;
            this.tChartLine.Aspect.View3D = false;
            this.tChartLine.Axes.Bottom.Automatic = true;
            this.tChartLine.Axes.Bottom.Grid.Centered = true;
            this.tChartLine.Axes.Bottom.Grid.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.Bottom.Grid.Visible = false;
            this.tChartLine.Axes.Bottom.Grid.ZPosition = 0;
            this.tChartLine.Axes.Bottom.Labels.Font.Size = 10;
            this.tChartLine.Axes.Bottom.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.Bottom.MinorTicks.Visible = false;
            this.tChartLine.Axes.Bottom.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Bottom.TicksInner.Visible = false;
            this.tChartLine.Axes.Depth.Automatic = true;
            this.tChartLine.Axes.Depth.Grid.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.Depth.Grid.ZPosition = 0;
            this.tChartLine.Axes.Depth.Labels.Font.Size = 10;
            this.tChartLine.Axes.Depth.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.Depth.MinorTicks.Visible = false;
            this.tChartLine.Axes.Depth.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Depth.TicksInner.Visible = false;
            this.tChartLine.Axes.DepthTop.Automatic = true;
            this.tChartLine.Axes.DepthTop.Grid.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.DepthTop.Grid.ZPosition = 0;
            this.tChartLine.Axes.DepthTop.Labels.Font.Size = 10;
            this.tChartLine.Axes.DepthTop.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.DepthTop.MinorTicks.Visible = false;
            this.tChartLine.Axes.DepthTop.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.DepthTop.TicksInner.Visible = false;
            this.tChartLine.Axes.Left.Automatic = true;
            this.tChartLine.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(0)))));
            this.tChartLine.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.Left.Grid.Visible = false;
            this.tChartLine.Axes.Left.Grid.ZPosition = 0;
            this.tChartLine.Axes.Left.Labels.Font.Size = 10;
            this.tChartLine.Axes.Left.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.Left.MinorTicks.Visible = false;
            this.tChartLine.Axes.Left.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Left.TicksInner.Visible = false;
            this.tChartLine.Axes.Right.Automatic = true;
            this.tChartLine.Axes.Right.Grid.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.Right.Grid.ZPosition = 0;
            this.tChartLine.Axes.Right.Labels.Font.Size = 10;
            this.tChartLine.Axes.Right.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.Right.MinorTicks.Visible = false;
            this.tChartLine.Axes.Right.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Right.TicksInner.Visible = false;
            this.tChartLine.Axes.Right.Visible = false;
            this.tChartLine.Axes.Top.Automatic = true;
            this.tChartLine.Axes.Top.Grid.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartLine.Axes.Top.Grid.Visible = false;
            this.tChartLine.Axes.Top.Grid.ZPosition = 0;
            this.tChartLine.Axes.Top.Labels.Font.Size = 10;
            this.tChartLine.Axes.Top.Labels.Font.SizeFloat = 10F;
            this.tChartLine.Axes.Top.MinorTicks.Visible = false;
            this.tChartLine.Axes.Top.Ticks.Color = System.Drawing.Color.Black;
            this.tChartLine.Axes.Top.TicksInner.Visible = false;
            this.tChartLine.Axes.Top.Visible = false;
            this.tChartLine.Cursor = System.Windows.Forms.Cursors.Default;
            this.tChartLine.Header.Font.Bold = true;
            this.tChartLine.Header.Font.Brush.Color = System.Drawing.Color.Black;
            this.tChartLine.Header.Font.Size = 18;
            this.tChartLine.Header.Font.SizeFloat = 18F;
            this.tChartLine.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartLine.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            this.tChartLine.Legend.Font.Size = 10;
            this.tChartLine.Legend.Font.SizeFloat = 10F;
            this.tChartLine.Legend.Shadow.Height = 0;
            this.tChartLine.Legend.Shadow.Visible = true;
            this.tChartLine.Legend.Shadow.Width = 0;
            this.tChartLine.Legend.Title.Font.Bold = true;
            this.tChartLine.Legend.Title.Pen.Visible = false;
            this.tChartLine.Location = new System.Drawing.Point(6, 3);
            this.tChartLine.Name = "tChartLine";
            this.tChartLine.Panel.Bevel.ColorOne = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tChartLine.Panel.Bevel.ColorTwo = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.tChartLine.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.tChartLine.Panel.Brush.Color = System.Drawing.Color.White;
            this.tChartLine.Size = new System.Drawing.Size(914, 450);
            this.tChartLine.TabIndex = 0;
            this.tChartLine.Walls.Back.ApplyDark = false;
            this.tChartLine.Walls.Back.AutoHide = false;
            this.tChartLine.Walls.Back.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartLine.Walls.Back.Transparent = false;
            this.tChartLine.Walls.Bottom.ApplyDark = false;
            this.tChartLine.Walls.Bottom.AutoHide = false;
            this.tChartLine.Walls.Bottom.Brush.Color = System.Drawing.Color.DarkGray;
            this.tChartLine.Walls.Bottom.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartLine.Walls.Left.ApplyDark = false;
            this.tChartLine.Walls.Left.AutoHide = false;
            this.tChartLine.Walls.Left.Brush.Color = System.Drawing.Color.Silver;
            this.tChartLine.Walls.Left.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartLine.Walls.Right.ApplyDark = false;
            this.tChartLine.Walls.Right.AutoHide = false;
            this.tChartLine.Walls.Right.Brush.Color = System.Drawing.Color.Silver;
            this.tChartLine.Walls.Right.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartLine.Walls.Visible = false;
            // 
            // lblQuelle
            // 
            this.lblQuelle.AutoSize = true;
            this.lblQuelle.Location = new System.Drawing.Point(5, 459);
            this.lblQuelle.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelle.Name = "lblQuelle";
            this.lblQuelle.Size = new System.Drawing.Size(35, 13);
            this.lblQuelle.TabIndex = 0;
            this.lblQuelle.Text = "label1";
            // 
            // pnlChart
            // 
            this.pnlChart.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            // 
            // pnlChart.ClientArea
            // 
            this.pnlChart.ClientArea.Controls.Add(this.tChartLine);
            this.pnlChart.ClientArea.Controls.Add(this.lblQuelle);
            this.pnlChart.Location = new System.Drawing.Point(12, 51);
            this.pnlChart.Name = "pnlChart";
            this.pnlChart.Size = new System.Drawing.Size(925, 480);
            this.pnlChart.TabIndex = 32;
            // 
            // DetailInfoLoehne
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(949, 576);
            this.Controls.Add(this.pnlChart);
            this.Name = "DetailInfoLoehne";
            this.Text = "DetailInfoLoehne";
            this.Controls.SetChildIndex(this.pnlChart, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlChart.ResumeLayout(false);
            this.pnlChart.PerformLayout();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraLabel lblQuelle;
        private Infragistics.Win.Misc.UltraPanel pnlChart;
        private Steema.TeeChart.TChart tChartLine;

        #endregion

    }
}
