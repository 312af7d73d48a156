using System;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinTabControl;
namespace Common_UI.ApplicationFrames.Rechentools {
	partial class Inflationsrechner {
		/// <summary>
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing) {
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent() {
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement2 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect2 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement3 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect3 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement4 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect4 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab7 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab8 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chart = new Infragistics.Win.UltraWinChart.UltraChart();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.chart2 = new Infragistics.Win.UltraWinChart.UltraChart();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.lblDurchschnitt = new Infragistics.Win.Misc.UltraLabel();
            this.chart3 = new Infragistics.Win.UltraWinChart.UltraChart();
            this.cbJahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGrid1 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeit = new Infragistics.Win.Misc.UltraLabel();
            this.lblInflation = new Infragistics.Win.Misc.UltraLabel();
            this.lblKapitalwert = new Infragistics.Win.Misc.UltraLabel();
            this.nelaufzeit = new Common_UI.Components.Input.IntegerInput();
            this.neInflation = new Common_UI.Components.Input.PercentageInput();
            this.rbKaufkraft = new System.Windows.Forms.RadioButton();
            this.rbPreis = new System.Windows.Forms.RadioButton();
            this.chartVersorgungssituation = new Steema.TeeChart.TChart();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chart)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chart2)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chart3)).BeginInit();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(698, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(600, 558);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(300, 558);
            this.btnOk.TabIndex = 4;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.chart);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(675, 268);
            // 
            // chart
            // 
            this.chart.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement2.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.chart.Axis.PE = paintElement2;
            this.chart.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.LineThickness = 1;
            this.chart.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.X.MajorGridLines.Visible = true;
            this.chart.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.X.MinorGridLines.Visible = false;
            this.chart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.X.Visible = true;
            this.chart.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.Visible = false;
            this.chart.Axis.X2.LineThickness = 1;
            this.chart.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.X2.MajorGridLines.Visible = true;
            this.chart.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.X2.MinorGridLines.Visible = false;
            this.chart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.X2.Visible = false;
            this.chart.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.LineThickness = 1;
            this.chart.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Y.MajorGridLines.Visible = true;
            this.chart.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Y.MinorGridLines.Visible = false;
            this.chart.Axis.Y.TickmarkInterval = 40D;
            this.chart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Y.Visible = true;
            this.chart.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.Visible = false;
            this.chart.Axis.Y2.LineThickness = 1;
            this.chart.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Y2.MajorGridLines.Visible = true;
            this.chart.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Y2.MinorGridLines.Visible = false;
            this.chart.Axis.Y2.TickmarkInterval = 40D;
            this.chart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Y2.Visible = false;
            this.chart.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Z.Labels.ItemFormatString = "";
            this.chart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.LineThickness = 1;
            this.chart.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Z.MajorGridLines.Visible = true;
            this.chart.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Z.MinorGridLines.Visible = false;
            this.chart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Z.Visible = false;
            this.chart.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Z2.Labels.ItemFormatString = "";
            this.chart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.Visible = false;
            this.chart.Axis.Z2.LineThickness = 1;
            this.chart.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Z2.MajorGridLines.Visible = true;
            this.chart.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart.Axis.Z2.MinorGridLines.Visible = false;
            this.chart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Z2.Visible = false;
            this.chart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.chart.ColorModel.AlphaLevel = ((byte)(150));
            this.chart.ColorModel.ColorBegin = System.Drawing.Color.Pink;
            this.chart.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            this.chart.Dock = System.Windows.Forms.DockStyle.Fill;
            this.chart.Effects.Effects.Add(gradientEffect2);
            this.chart.Location = new System.Drawing.Point(0, 0);
            this.chart.Name = "chart";
            this.chart.Size = new System.Drawing.Size(675, 268);
            this.chart.TabIndex = 1;
            this.chart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.chart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            this.chart.InvalidDataReceived += new Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventHandler(this.chart_InvalidDataReceived);
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.chart2);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(675, 268);
            // 
            // chart2
            // 
            this.chart2.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement3.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement3.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.chart2.Axis.PE = paintElement3;
            this.chart2.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart2.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart2.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart2.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X.LineThickness = 1;
            this.chart2.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.X.MajorGridLines.Visible = true;
            this.chart2.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.X.MinorGridLines.Visible = false;
            this.chart2.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.X.Visible = true;
            this.chart2.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart2.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart2.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart2.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.X2.Labels.Visible = false;
            this.chart2.Axis.X2.LineThickness = 1;
            this.chart2.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.X2.MajorGridLines.Visible = true;
            this.chart2.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.X2.MinorGridLines.Visible = false;
            this.chart2.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.X2.Visible = false;
            this.chart2.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart2.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart2.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart2.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y.LineThickness = 1;
            this.chart2.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Y.MajorGridLines.Visible = true;
            this.chart2.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Y.MinorGridLines.Visible = false;
            this.chart2.Axis.Y.TickmarkInterval = 40D;
            this.chart2.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.Y.Visible = true;
            this.chart2.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart2.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart2.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart2.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Y2.Labels.Visible = false;
            this.chart2.Axis.Y2.LineThickness = 1;
            this.chart2.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Y2.MajorGridLines.Visible = true;
            this.chart2.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Y2.MinorGridLines.Visible = false;
            this.chart2.Axis.Y2.TickmarkInterval = 40D;
            this.chart2.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.Y2.Visible = false;
            this.chart2.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart2.Axis.Z.Labels.ItemFormatString = "";
            this.chart2.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart2.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z.LineThickness = 1;
            this.chart2.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Z.MajorGridLines.Visible = true;
            this.chart2.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Z.MinorGridLines.Visible = false;
            this.chart2.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.Z.Visible = false;
            this.chart2.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart2.Axis.Z2.Labels.ItemFormatString = "";
            this.chart2.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart2.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart2.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart2.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart2.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart2.Axis.Z2.Labels.Visible = false;
            this.chart2.Axis.Z2.LineThickness = 1;
            this.chart2.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart2.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Z2.MajorGridLines.Visible = true;
            this.chart2.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart2.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart2.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart2.Axis.Z2.MinorGridLines.Visible = false;
            this.chart2.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart2.Axis.Z2.Visible = false;
            this.chart2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.chart2.ColorModel.AlphaLevel = ((byte)(150));
            this.chart2.ColorModel.ColorBegin = System.Drawing.Color.Pink;
            this.chart2.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.chart2.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            this.chart2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.chart2.Effects.Effects.Add(gradientEffect3);
            this.chart2.Location = new System.Drawing.Point(0, 0);
            this.chart2.Name = "chart2";
            this.chart2.Size = new System.Drawing.Size(675, 268);
            this.chart2.TabIndex = 1;
            this.chart2.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.chart2.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            this.chart2.InvalidDataReceived += new Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventHandler(this.chart2_InvalidDataReceived);
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.lblDurchschnitt);
            this.ultraTabPageControl3.Controls.Add(this.chart3);
            this.ultraTabPageControl3.Controls.Add(this.cbJahr);
            this.ultraTabPageControl3.Controls.Add(this.label1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(675, 268);
            // 
            // lblDurchschnitt
            // 
            this.lblDurchschnitt.Location = new System.Drawing.Point(420, 91);
            this.lblDurchschnitt.Name = "lblDurchschnitt";
            this.lblDurchschnitt.Size = new System.Drawing.Size(206, 105);
            this.lblDurchschnitt.TabIndex = 39;
            this.lblDurchschnitt.Text = "Kursentwicklung";
            // 
            // chart3
            // 
            this.chart3.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement4.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.chart3.Axis.PE = paintElement4;
            this.chart3.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart3.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart3.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart3.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X.LineThickness = 1;
            this.chart3.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.X.MajorGridLines.Visible = true;
            this.chart3.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.X.MinorGridLines.Visible = false;
            this.chart3.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.X.Visible = true;
            this.chart3.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart3.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart3.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart3.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.X2.Labels.Visible = false;
            this.chart3.Axis.X2.LineThickness = 1;
            this.chart3.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.X2.MajorGridLines.Visible = true;
            this.chart3.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.X2.MinorGridLines.Visible = false;
            this.chart3.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.X2.Visible = false;
            this.chart3.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart3.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart3.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart3.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y.LineThickness = 1;
            this.chart3.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Y.MajorGridLines.Visible = true;
            this.chart3.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Y.MinorGridLines.Visible = false;
            this.chart3.Axis.Y.TickmarkInterval = 40D;
            this.chart3.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.Y.Visible = true;
            this.chart3.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart3.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart3.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart3.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Y2.Labels.Visible = false;
            this.chart3.Axis.Y2.LineThickness = 1;
            this.chart3.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Y2.MajorGridLines.Visible = true;
            this.chart3.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Y2.MinorGridLines.Visible = false;
            this.chart3.Axis.Y2.TickmarkInterval = 40D;
            this.chart3.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.Y2.Visible = false;
            this.chart3.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart3.Axis.Z.Labels.ItemFormatString = "";
            this.chart3.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart3.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z.LineThickness = 1;
            this.chart3.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Z.MajorGridLines.Visible = true;
            this.chart3.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Z.MinorGridLines.Visible = false;
            this.chart3.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.Z.Visible = false;
            this.chart3.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart3.Axis.Z2.Labels.ItemFormatString = "";
            this.chart3.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart3.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart3.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.chart3.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart3.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart3.Axis.Z2.Labels.Visible = false;
            this.chart3.Axis.Z2.LineThickness = 1;
            this.chart3.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart3.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Z2.MajorGridLines.Visible = true;
            this.chart3.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart3.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart3.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.chart3.Axis.Z2.MinorGridLines.Visible = false;
            this.chart3.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart3.Axis.Z2.Visible = false;
            this.chart3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.chart3.ColorModel.AlphaLevel = ((byte)(150));
            this.chart3.ColorModel.ColorBegin = System.Drawing.Color.Pink;
            this.chart3.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.chart3.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            this.chart3.Dock = System.Windows.Forms.DockStyle.Left;
            this.chart3.Effects.Effects.Add(gradientEffect4);
            this.chart3.Location = new System.Drawing.Point(0, 0);
            this.chart3.Name = "chart3";
            this.chart3.Size = new System.Drawing.Size(400, 268);
            this.chart3.TabIndex = 1;
            this.chart3.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.chart3.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            this.chart3.InvalidDataReceived += new Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventHandler(this.chart3_InvalidDataReceived);
            // 
            // cbJahr
            // 
            this.cbJahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbJahr.Location = new System.Drawing.Point(534, 34);
            this.cbJahr.Name = "cbJahr";
            this.cbJahr.Size = new System.Drawing.Size(92, 21);
            this.cbJahr.TabIndex = 38;
            this.cbJahr.ValueChanged += new System.EventHandler(this.cbJahr_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(420, 34);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(92, 22);
            this.label1.TabIndex = 37;
            this.label1.Text = "Zeitraum von";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ultraGrid1);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(675, 268);
            // 
            // ultraGrid1
            // 
            appearance8.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Appearance = appearance8;
            ultraGridBand2.Expandable = false;
            appearance9.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Header.Appearance = appearance9;
            appearance10.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Override.FixedRowAppearance = appearance10;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance11.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance11;
            this.ultraGrid1.DisplayLayout.GroupByBox.Hidden = true;
            this.ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance12.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.ultraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            this.ultraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            this.ultraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.ultraGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.ultraGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.ultraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraGrid1.Location = new System.Drawing.Point(0, 0);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(675, 268);
            this.ultraGrid1.TabIndex = 36;
            this.ultraGrid1.Text = "ultraGrid2";
            // 
            // neKapital
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKapital.Appearance = appearance14;
            this.neKapital.AutoSize = false;
            this.neKapital.Location = new System.Drawing.Point(106, 119);
            this.neKapital.MaxValue = new decimal(new int[] {
            1410065408,
            2,
            0,
            0});
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(100, 22);
            this.neKapital.TabIndex = 1;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(212, 189);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(77, 23);
            this.lblJahre.TabIndex = 38;
            this.lblJahre.Text = "Jahre";
            // 
            // lblLaufzeit
            // 
            this.lblLaufzeit.Location = new System.Drawing.Point(9, 189);
            this.lblLaufzeit.Name = "lblLaufzeit";
            this.lblLaufzeit.Size = new System.Drawing.Size(91, 22);
            this.lblLaufzeit.TabIndex = 37;
            this.lblLaufzeit.Text = "Laufzeit";
            // 
            // lblInflation
            // 
            this.lblInflation.Location = new System.Drawing.Point(8, 153);
            this.lblInflation.Name = "lblInflation";
            this.lblInflation.Size = new System.Drawing.Size(92, 22);
            this.lblInflation.TabIndex = 36;
            this.lblInflation.Text = "Inflation";
            // 
            // lblKapitalwert
            // 
            this.lblKapitalwert.Location = new System.Drawing.Point(8, 117);
            this.lblKapitalwert.Name = "lblKapitalwert";
            this.lblKapitalwert.Size = new System.Drawing.Size(92, 22);
            this.lblKapitalwert.TabIndex = 35;
            this.lblKapitalwert.Text = "Kapitalwert";
            // 
            // nelaufzeit
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.nelaufzeit.Appearance = appearance15;
            this.nelaufzeit.AutoSize = false;
            this.nelaufzeit.Location = new System.Drawing.Point(106, 191);
            this.nelaufzeit.Name = "nelaufzeit";
            this.nelaufzeit.PromptChar = ' ';
            this.nelaufzeit.Size = new System.Drawing.Size(100, 22);
            this.nelaufzeit.TabIndex = 3;
            this.nelaufzeit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.nelaufzeit.Value = 10;
            this.nelaufzeit.Validated += new System.EventHandler(this.nelaufzeit_Validated);
            // 
            // neInflation
            // 
            this.neInflation.Location = new System.Drawing.Point(106, 155);
            this.neInflation.Margin = new System.Windows.Forms.Padding(0);
            this.neInflation.MaskInput = "nnn.nn\\%";
            this.neInflation.MaxValue = 10;
            this.neInflation.MinValue = int.MinValue;
            this.neInflation.Name = "neInflation";
            this.neInflation.ReadOnly = false;
            this.neInflation.Size = new System.Drawing.Size(100, 22);
            this.neInflation.TabIndex = 2;
            this.neInflation.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neInflation.Validated += new System.EventHandler(this.neInflation_Validated);
            // 
            // rbKaufkraft
            // 
            this.rbKaufkraft.AutoSize = true;
            this.rbKaufkraft.Location = new System.Drawing.Point(13, 58);
            this.rbKaufkraft.Name = "rbKaufkraft";
            this.rbKaufkraft.Size = new System.Drawing.Size(120, 17);
            this.rbKaufkraft.TabIndex = 0;
            this.rbKaufkraft.Text = "zukünftige Kaufkraft";
            this.rbKaufkraft.CheckedChanged += new System.EventHandler(this.rbKaufkraft_CheckedChanged);
            // 
            // rbPreis
            // 
            this.rbPreis.AutoSize = true;
            this.rbPreis.Checked = true;
            this.rbPreis.Location = new System.Drawing.Point(169, 58);
            this.rbPreis.Name = "rbPreis";
            this.rbPreis.Size = new System.Drawing.Size(103, 17);
            this.rbPreis.TabIndex = 0;
            this.rbPreis.TabStop = true;
            this.rbPreis.Text = "zukünftiger Preis";
            this.rbPreis.CheckedChanged += new System.EventHandler(this.rbPreis_CheckedChanged);
            // 
            // chartVersorgungssituation
            // 
            this.chartVersorgungssituation.Aspect.ElevationFloat = 345;
            this.chartVersorgungssituation.Aspect.RotationFloat = 345;
            this.chartVersorgungssituation.Axes.Bottom.Automatic = true;
            this.chartVersorgungssituation.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.Axes.Depth.Automatic = true;
            this.chartVersorgungssituation.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.Depth.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.Axes.DepthTop.Automatic = true;
            this.chartVersorgungssituation.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.Axes.Left.Automatic = true;
            this.chartVersorgungssituation.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.Left.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.Axes.Right.Automatic = true;
            this.chartVersorgungssituation.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.Right.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.Axes.Top.Automatic = true;
            this.chartVersorgungssituation.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungssituation.Axes.Top.Grid.ZPosition = 0D;
            this.chartVersorgungssituation.BackColor = System.Drawing.Color.Transparent;
            this.chartVersorgungssituation.Header.Lines = new string[] {
        "TeeChart"};
            this.chartVersorgungssituation.Legend.Shadow.Visible = true;
            this.chartVersorgungssituation.Legend.Title.Font.Bold = true;
            this.chartVersorgungssituation.Legend.Title.Pen.Visible = false;
            this.chartVersorgungssituation.Location = new System.Drawing.Point(5, 7);
            this.chartVersorgungssituation.Name = "chartVersorgungssituation";
            this.chartVersorgungssituation.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.chartVersorgungssituation.Size = new System.Drawing.Size(768, 254);
            this.chartVersorgungssituation.TabIndex = 0;
            this.chartVersorgungssituation.TabStop = false;
            this.chartVersorgungssituation.Walls.Back.AutoHide = false;
            this.chartVersorgungssituation.Walls.Bottom.AutoHide = false;
            this.chartVersorgungssituation.Walls.Left.AutoHide = false;
            this.chartVersorgungssituation.Walls.Right.AutoHide = false;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Location = new System.Drawing.Point(12, 231);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(679, 294);
            this.ultraTabControl1.TabIndex = 43;
            ultraTab5.TabPage = this.ultraTabPageControl1;
            ultraTab5.Text = "Kapitalwert zum Jahresbeginn";
            ultraTab6.TabPage = this.ultraTabPageControl2;
            ultraTab6.Text = "Kapitalwert";
            ultraTab7.TabPage = this.ultraTabPageControl3;
            ultraTab7.Text = "Inflationsrechner";
            ultraTab8.TabPage = this.ultraTabPageControl4;
            ultraTab8.Text = "Tabellen";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab5,
            ultraTab6,
            ultraTab7,
            ultraTab8});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(675, 268);
            // 
            // Inflationsrechner
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(698, 585);
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.rbPreis);
            this.Controls.Add(this.rbKaufkraft);
            this.Controls.Add(this.neKapital);
            this.Controls.Add(this.neInflation);
            this.Controls.Add(this.nelaufzeit);
            this.Controls.Add(this.lblKapitalwert);
            this.Controls.Add(this.lblJahre);
            this.Controls.Add(this.lblLaufzeit);
            this.Controls.Add(this.lblInflation);
            this.Name = "Inflationsrechner";
            this.Text = "Inflationsrechner";
            this.Controls.SetChildIndex(this.lblInflation, 0);
            this.Controls.SetChildIndex(this.lblLaufzeit, 0);
            this.Controls.SetChildIndex(this.lblJahre, 0);
            this.Controls.SetChildIndex(this.lblKapitalwert, 0);
            this.Controls.SetChildIndex(this.nelaufzeit, 0);
            this.Controls.SetChildIndex(this.neInflation, 0);
            this.Controls.SetChildIndex(this.neKapital, 0);
            this.Controls.SetChildIndex(this.rbKaufkraft, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.rbPreis, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chart)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chart2)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chart3)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

		}

		#endregion

        private Common_UI.Components.Input.CurrencyInput neKapital;
        private Infragistics.Win.Misc.UltraLabel lblJahre;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeit;
        private Infragistics.Win.Misc.UltraLabel lblInflation;
        private Infragistics.Win.Misc.UltraLabel lblKapitalwert;
        private Common_UI.Components.Input.IntegerInput nelaufzeit;
        private Common_UI.Components.Input.PercentageInput neInflation;
        private System.Windows.Forms.RadioButton rbKaufkraft;
        private System.Windows.Forms.RadioButton rbPreis;
        protected Steema.TeeChart.TChart chartVersorgungssituation;
        private Infragistics.Win.UltraWinChart.UltraChart chart;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnitt;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbJahr;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinChart.UltraChart chart3;
        private Infragistics.Win.UltraWinChart.UltraChart chart2;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid1;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
	}
}
