/*
 * Shows a fixed accident-coverage form: designer code places a header, explanatory labels, a 3D
 * pie chart and a close button, and the constructor then applies the inherited visual style and
 * fills the chart. The chart and labels exist only after InitializeComponent has run, so it must
 * come first. Only btnOk closes the form, because btnAbbrechen is hidden.
 */
using System;
using Common_UI.ApplicationImplementation;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Charting.PieChart3D;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using System.Drawing;
using System.Data;
using System.Windows.Forms;

namespace DrateMex.BIO.ApplicationFrames.BiometrischeRisiken
{
    /// <summary>
    /// Show the protection in case of an accident
    /// </summary>
    public class Unfall : UIDetailmasken
    {
        #region Fields

        private System.ComponentModel.IContainer components;
        private UltraLabel label2;
        private UltraLabel label4;
        private UltraLabel label6;
        private UltraLabel label1;
        private PieChart3DChartUnfall pieChart3DUnfall1;
        private UltraLabel ultraLabel1;

        #endregion

        #region Construtor

        /// <summary>
        /// Initialize the component
        /// </summary>
        public Unfall() 
        {
            InitializeComponent();
            this.setVisualStyle();
            // Needs pieChart3DUnfall1 to have been created by InitializeComponent.
            this.setChart();
        }

        #endregion

        #region Charting

        /// <summary>
        /// Set the chart properties
        /// </summary>
        public void setChart()
        {
            // Supplies the chart's data before its chart settings are applied.
            this.pieChart3DUnfall1.setData();
            this.pieChart3DUnfall1.setChart();
        }

        #endregion

        #region Button

        /// <summary>
        /// Close the window
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion

        #region Dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container is released only on explicit disposal, not from a finalizer, and the
            // base class is disposed either way.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Each SetChildIndex(…, 0) moves its control to the front, so the last call wins.
        /// ultraLabel1 (y 129–150) therefore sits on top of the chart that starts at y 140.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Unfall));
            PaintElement paintElement1 = new PaintElement();
            this.label2 = new UltraLabel();
            this.label4 = new UltraLabel();
            this.label6 = new UltraLabel();
            this.label1 = new UltraLabel();
            this.pieChart3DUnfall1 = new PieChart3DChartUnfall();
            this.ultraLabel1 = new UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DUnfall1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(558, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new Size(151, 14);
            this.lblTitel.Text = "Absicherung bei einem Unfall";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new Point(448, 612);
            this.btnAbbrechen.Text = "Schließen";
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new Point(230, 612);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // label2
            // 
            this.label2.Location = new Point(10, 45);
            this.label2.Name = "label2";
            this.label2.Size = new Size(541, 77);
            this.label2.TabIndex = 33;
            this.label2.Tag = "labelTop";
            this.label2.Text = resources.GetString("label2.Text");
            // 
            // label4
            // 
            this.label4.Location = new Point(9, 409);
            this.label4.Name = "label4";
            this.label4.Size = new Size(541, 113);
            this.label4.TabIndex = 36;
            this.label4.Tag = "labelTop";
            this.label4.Text = resources.GetString("label4.Text");
            // 
            // label6
            // 
            this.label6.Location = new Point(10, 372);
            this.label6.Name = "label6";
            this.label6.Size = new Size(518, 37);
            this.label6.TabIndex = 40;
            this.label6.Tag = "labelTop";
            this.label6.Text = "Quelle: BAuA, Unfallstatistik 2015";
            // 
            // label1
            // 
            this.label1.Location = new Point(10, 533);
            this.label1.Name = "label1";
            this.label1.Size = new Size(542, 62);
            this.label1.TabIndex = 41;
            this.label1.Tag = "labelTop";
            this.label1.Text = "Die empfohlene Versicherungssumme ermittelt sich aus dem 3-fachen des Jahresbruttoeinkommens. Sie können aber auch manuell eine individuelle Versicherungssumme eingeben.";
            // 
            // pieChart3DUnfall1
            // 
            this.pieChart3DUnfall1.Axis.BackColor = Color.FromArgb(255, 248, 220);
            paintElement1.ElementType = PaintElementType.None;
            paintElement1.Fill = Color.FromArgb(255, 248, 220);
            this.pieChart3DUnfall1.Axis.PE = paintElement1;
            this.pieChart3DUnfall1.Axis.X.Labels.HorizontalAlign = StringAlignment.Near;
            this.pieChart3DUnfall1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DUnfall1.Axis.X.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            this.pieChart3DUnfall1.Axis.X.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.X.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.X.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.X.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.X.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.X.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.X.Visible = true;
            this.pieChart3DUnfall1.Axis.X2.Labels.HorizontalAlign = StringAlignment.Far;
            this.pieChart3DUnfall1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DUnfall1.Axis.X2.Labels.Orientation = TextOrientation.VerticalLeftFacing;
            this.pieChart3DUnfall1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X2.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.X2.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X2.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.X2.Labels.Visible = false;
            this.pieChart3DUnfall1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.X2.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.X2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.X2.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.X2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.X2.Visible = false;
            this.pieChart3DUnfall1.Axis.Y.Labels.HorizontalAlign = StringAlignment.Far;
            this.pieChart3DUnfall1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DUnfall1.Axis.Y.Labels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            this.pieChart3DUnfall1.Axis.Y.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Y.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.Y.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Y.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.Y.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.Y.Visible = true;
            this.pieChart3DUnfall1.Axis.Y2.Labels.HorizontalAlign = StringAlignment.Near;
            this.pieChart3DUnfall1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DUnfall1.Axis.Y2.Labels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y2.Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing;
            this.pieChart3DUnfall1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y2.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Y2.Labels.Visible = false;
            this.pieChart3DUnfall1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Y2.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.Y2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Y2.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.Y2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.Y2.Visible = false;
            this.pieChart3DUnfall1.Axis.Z.Labels.HorizontalAlign = StringAlignment.Near;
            this.pieChart3DUnfall1.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DUnfall1.Axis.Z.Labels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Z.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Z.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.Z.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Z.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.Z.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.Z.Visible = false;
            this.pieChart3DUnfall1.Axis.Z2.Labels.HorizontalAlign = StringAlignment.Near;
            this.pieChart3DUnfall1.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DUnfall1.Axis.Z2.Labels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z2.Labels.SeriesLabels.Orientation = TextOrientation.Horizontal;
            this.pieChart3DUnfall1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z2.Labels.VerticalAlign = StringAlignment.Center;
            this.pieChart3DUnfall1.Axis.Z2.Labels.Visible = false;
            this.pieChart3DUnfall1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Z2.MajorGridLines.Color = Color.Gainsboro;
            this.pieChart3DUnfall1.Axis.Z2.MajorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DUnfall1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DUnfall1.Axis.Z2.MinorGridLines.Color = Color.LightGray;
            this.pieChart3DUnfall1.Axis.Z2.MinorGridLines.DrawStyle = LineDrawStyle.Dot;
            this.pieChart3DUnfall1.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DUnfall1.Axis.Z2.Visible = false;
            this.pieChart3DUnfall1.BackgroundImageLayout = ImageLayout.Center;
            this.pieChart3DUnfall1.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DUnfall1.Location = new Point(12, 140);
            this.pieChart3DUnfall1.Name = "pieChart3DUnfall1";
            this.pieChart3DUnfall1.Size = new Size(516, 229);
            this.pieChart3DUnfall1.TabIndex = 42;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new Point(12, 129);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new Size(193, 21);
            this.ultraLabel1.TabIndex = 43;
            this.ultraLabel1.Tag = "labelBold";
            this.ultraLabel1.Text = "Unfallverletzte in Deutschland:";
            // 
            // Unfall
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(558, 641);
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.pieChart3DUnfall1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label2);
            this.Name = "Unfall";
            this.Text = "Biometrie-Rechner";
            this.Titel = "Absicherung bei einem Unfall";
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.label4, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.pieChart3DUnfall1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraLabel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DUnfall1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
