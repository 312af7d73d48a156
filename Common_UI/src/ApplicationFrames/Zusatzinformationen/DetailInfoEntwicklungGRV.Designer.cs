namespace Common_UI.ApplicationFrames.Zusatzinformationen
{
    partial class DetailInfoEntwicklungGRV
    {
        private System.ComponentModel.IContainer components = null;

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
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlChart = new Infragistics.Win.Misc.UltraPanel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.lblDurchschnittGRV = new Infragistics.Win.Misc.UltraLabel();
            this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
            this.lblQuelle = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.tChartInflation = new Steema.TeeChart.TChart();
            this.lblQuelleInflation = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.pnlChart.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(949, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(839, 611);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(425, 611);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.pnlChart);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(928, 526);
            // 
            // pnlChart
            // 
            this.pnlChart.ClientArea.Controls.Add(this.lblHinweis);
            this.pnlChart.ClientArea.Controls.Add(this.lblDurchschnittGRV);
            this.pnlChart.ClientArea.Controls.Add(this.chartingContainer1);
            this.pnlChart.ClientArea.Controls.Add(this.lblQuelle);
            this.pnlChart.Location = new System.Drawing.Point(1, 4);
            this.pnlChart.Name = "pnlChart";
            this.pnlChart.Size = new System.Drawing.Size(925, 509);
            this.pnlChart.TabIndex = 33;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(219, 472);
            this.lblHinweis.Margin = new System.Windows.Forms.Padding(3);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(701, 42);
            this.lblHinweis.TabIndex = 3;
            this.lblHinweis.Text = "label1";
            // 
            // lblDurchschnittGRV
            // 
            this.lblDurchschnittGRV.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDurchschnittGRV.Location = new System.Drawing.Point(5, 405);
            this.lblDurchschnittGRV.Margin = new System.Windows.Forms.Padding(3);
            this.lblDurchschnittGRV.Name = "lblDurchschnittGRV";
            this.lblDurchschnittGRV.Size = new System.Drawing.Size(915, 39);
            this.lblDurchschnittGRV.TabIndex = 2;
            this.lblDurchschnittGRV.Tag = "labelBold2";
            this.lblDurchschnittGRV.Text = "label1";
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.Rentenanpassung;
            this.chartingContainer1.Location = new System.Drawing.Point(6, 3);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new System.Drawing.Size(914, 450);
            this.chartingContainer1.TabIndex = 1;
            // 
            // lblQuelle
            // 
            this.lblQuelle.Location = new System.Drawing.Point(5, 472);
            this.lblQuelle.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelle.Name = "lblQuelle";
            this.lblQuelle.Size = new System.Drawing.Size(208, 42);
            this.lblQuelle.TabIndex = 0;
            this.lblQuelle.Text = "label1";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panel1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(928, 526);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.ClientArea.Controls.Add(this.tChartInflation);
            this.panel1.ClientArea.Controls.Add(this.lblQuelleInflation);
            this.panel1.Location = new System.Drawing.Point(1, 4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(925, 511);
            this.panel1.TabIndex = 33;
            // 
            // tChartInflation
            // 
            this.tChartInflation.Aspect.ColorPaletteIndex = -1;
            this.tChartInflation.Aspect.ElevationFloat = 345D;
            this.tChartInflation.Aspect.RotationFloat = 345D;
            this.tChartInflation.Aspect.View3D = false;
            this.tChartInflation.Axes.Bottom.Automatic = true;
            this.tChartInflation.Axes.Bottom.Grid.Centered = true;
            this.tChartInflation.Axes.Bottom.Grid.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.Bottom.Grid.Visible = false;
            this.tChartInflation.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.Bottom.Labels.Font.Size = 10;
            this.tChartInflation.Axes.Bottom.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.Bottom.MinorTicks.Visible = false;
            this.tChartInflation.Axes.Bottom.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Bottom.TicksInner.Visible = false;
            this.tChartInflation.Axes.Depth.Automatic = true;
            this.tChartInflation.Axes.Depth.Grid.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.Depth.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.Depth.Labels.Font.Size = 10;
            this.tChartInflation.Axes.Depth.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.Depth.MinorTicks.Visible = false;
            this.tChartInflation.Axes.Depth.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Depth.TicksInner.Visible = false;
            this.tChartInflation.Axes.DepthTop.Automatic = true;
            this.tChartInflation.Axes.DepthTop.Grid.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.DepthTop.Labels.Font.Size = 10;
            this.tChartInflation.Axes.DepthTop.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.DepthTop.MinorTicks.Visible = false;
            this.tChartInflation.Axes.DepthTop.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.DepthTop.TicksInner.Visible = false;
            this.tChartInflation.Axes.Left.Automatic = true;
            this.tChartInflation.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(255, 255, 0);
            this.tChartInflation.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.Left.Grid.Visible = false;
            this.tChartInflation.Axes.Left.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.Left.Labels.Font.Size = 10;
            this.tChartInflation.Axes.Left.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.Left.MinorTicks.Visible = false;
            this.tChartInflation.Axes.Left.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Left.TicksInner.Visible = false;
            this.tChartInflation.Axes.Right.Automatic = true;
            this.tChartInflation.Axes.Right.Grid.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.Right.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.Right.Labels.Font.Size = 10;
            this.tChartInflation.Axes.Right.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.Right.MinorTicks.Visible = false;
            this.tChartInflation.Axes.Right.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Right.TicksInner.Visible = false;
            this.tChartInflation.Axes.Right.Visible = false;
            this.tChartInflation.Axes.Top.Automatic = true;
            this.tChartInflation.Axes.Top.Grid.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartInflation.Axes.Top.Grid.Visible = false;
            this.tChartInflation.Axes.Top.Grid.ZPosition = 0D;
            this.tChartInflation.Axes.Top.Labels.Font.Size = 10;
            this.tChartInflation.Axes.Top.Labels.Font.SizeFloat = 10F;
            this.tChartInflation.Axes.Top.MinorTicks.Visible = false;
            this.tChartInflation.Axes.Top.Ticks.Color = System.Drawing.Color.Black;
            this.tChartInflation.Axes.Top.TicksInner.Visible = false;
            this.tChartInflation.Axes.Top.Visible = false;
            this.tChartInflation.Cursor = System.Windows.Forms.Cursors.Default;
            this.tChartInflation.Header.Font.Bold = true;
            this.tChartInflation.Header.Font.Brush.Color = System.Drawing.Color.Black;
            this.tChartInflation.Header.Font.Size = 18;
            this.tChartInflation.Header.Font.SizeFloat = 18F;
            this.tChartInflation.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartInflation.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            this.tChartInflation.Legend.Font.Size = 10;
            this.tChartInflation.Legend.Font.SizeFloat = 10F;
            this.tChartInflation.Legend.Shadow.Height = 0;
            this.tChartInflation.Legend.Shadow.Visible = true;
            this.tChartInflation.Legend.Shadow.Width = 0;
            this.tChartInflation.Legend.Title.Font.Bold = true;
            this.tChartInflation.Legend.Title.Pen.Visible = false;
            this.tChartInflation.Location = new System.Drawing.Point(6, 3);
            this.tChartInflation.Name = "tChartInflation";
            this.tChartInflation.Panel.Bevel.ColorOne = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tChartInflation.Panel.Bevel.ColorTwo = System.Drawing.Color.FromArgb(0, 0, 0);
            this.tChartInflation.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.tChartInflation.Panel.Brush.Color = System.Drawing.Color.White;
            this.tChartInflation.Size = new System.Drawing.Size(914, 450);
            this.tChartInflation.TabIndex = 0;
            this.tChartInflation.Walls.Back.ApplyDark = false;
            this.tChartInflation.Walls.Back.AutoHide = false;
            this.tChartInflation.Walls.Back.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartInflation.Walls.Back.Transparent = false;
            this.tChartInflation.Walls.Bottom.ApplyDark = false;
            this.tChartInflation.Walls.Bottom.AutoHide = false;
            this.tChartInflation.Walls.Bottom.Brush.Color = System.Drawing.Color.DarkGray;
            this.tChartInflation.Walls.Bottom.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartInflation.Walls.Left.ApplyDark = false;
            this.tChartInflation.Walls.Left.AutoHide = false;
            this.tChartInflation.Walls.Left.Brush.Color = System.Drawing.Color.Silver;
            this.tChartInflation.Walls.Left.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartInflation.Walls.Right.ApplyDark = false;
            this.tChartInflation.Walls.Right.AutoHide = false;
            this.tChartInflation.Walls.Right.Brush.Color = System.Drawing.Color.Silver;
            this.tChartInflation.Walls.Right.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartInflation.Walls.Visible = false;
            // 
            // lblQuelleInflation
            // 
            this.lblQuelleInflation.Location = new System.Drawing.Point(5, 458);
            this.lblQuelleInflation.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelleInflation.Name = "lblQuelleInflation";
            this.lblQuelleInflation.Size = new System.Drawing.Size(915, 48);
            this.lblQuelleInflation.TabIndex = 0;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(12, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(932, 552);
            this.ultraTabControl1.TabIndex = 33;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Anpassung der gesetzlichen Rente";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Veränderung von Inflation und Rentensteigerung";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(928, 526);
            // 
            // DetailInfoEntwicklungGRV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(949, 640);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "DetailInfoEntwicklungGRV";
            this.Text = "DetailInfoLoehne";
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.pnlChart.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraPanel pnlChart;
        private Infragistics.Win.Misc.UltraLabel lblQuelle;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Steema.TeeChart.TChart tChartInflation;
        private Infragistics.Win.Misc.UltraLabel lblQuelleInflation;
        private Common_UI.Components.Charting.ChartingContainer chartingContainer1;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittGRV;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
    }
}
