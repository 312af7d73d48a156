using Infragistics.Win;
namespace Common_UI.ApplicationFrames.Zusatzinformationen {
    partial class DetailInfoBBG {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Von Windows Form-Designer generierter Code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlGRV = new Infragistics.Win.Misc.UltraPanel();
            this.lblHinweisGRV = new Infragistics.Win.Misc.UltraLabel();
            this.tChartGRV = new Steema.TeeChart.TChart();
            this.lblQuelleGRV = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pnlKnappschaft = new Infragistics.Win.Misc.UltraPanel();
            this.lblHinweisKnappschaft = new Infragistics.Win.Misc.UltraLabel();
            this.tChartKnappschaft = new Steema.TeeChart.TChart();
            this.lblQuelleKnappschaft = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.pnlGRV.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.pnlKnappschaft.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(963, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(846, 643);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(432, 643);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.pnlGRV);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(934, 540);
            // 
            // pnlGRV
            // 
            this.pnlGRV.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            // 
            // pnlGRV.ClientArea
            // 
            this.pnlGRV.ClientArea.Controls.Add(this.lblHinweisGRV);
            this.pnlGRV.ClientArea.Controls.Add(this.tChartGRV);
            this.pnlGRV.ClientArea.Controls.Add(this.lblQuelleGRV);
            this.pnlGRV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlGRV.Location = new System.Drawing.Point(0, 0);
            this.pnlGRV.Name = "pnlGRV";
            this.pnlGRV.Size = new System.Drawing.Size(934, 540);
            this.pnlGRV.TabIndex = 32;
            // 
            // lblHinweisGRV
            // 
            this.lblHinweisGRV.Location = new System.Drawing.Point(5, 478);
            this.lblHinweisGRV.Margin = new System.Windows.Forms.Padding(3);
            this.lblHinweisGRV.Name = "lblHinweisGRV";
            this.lblHinweisGRV.Size = new System.Drawing.Size(915, 34);
            this.lblHinweisGRV.TabIndex = 1;
            this.lblHinweisGRV.Text = "label1";
            // 
            // tChartGRV
            // 
            // 
            // 
            // 
            this.tChartGRV.Aspect.ColorPaletteIndex = -1;
            this.tChartGRV.Aspect.ElevationFloat = 345D;
            this.tChartGRV.Aspect.RotationFloat = 345D;
            this.tChartGRV.Aspect.View3D = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Bottom.Automatic = true;
            this.tChartGRV.Axes.Bottom.Grid.Centered = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.Bottom.Grid.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.Bottom.Grid.Visible = false;
            this.tChartGRV.Axes.Bottom.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.Bottom.Labels.Font.Size = 10;
            this.tChartGRV.Axes.Bottom.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.Bottom.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Bottom.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Bottom.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Depth.Automatic = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.Depth.Grid.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.Depth.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.Depth.Labels.Font.Size = 10;
            this.tChartGRV.Axes.Depth.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.Depth.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Depth.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Depth.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.DepthTop.Automatic = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.DepthTop.Grid.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.DepthTop.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.DepthTop.Labels.Font.Size = 10;
            this.tChartGRV.Axes.DepthTop.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.DepthTop.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.DepthTop.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.DepthTop.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Left.Automatic = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(0)))));
            this.tChartGRV.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.Left.Grid.Visible = false;
            this.tChartGRV.Axes.Left.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.Left.Labels.Font.Size = 10;
            this.tChartGRV.Axes.Left.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.Left.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Left.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Left.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Right.Automatic = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.Right.Grid.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.Right.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.Right.Labels.Font.Size = 10;
            this.tChartGRV.Axes.Right.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.Right.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Right.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Right.TicksInner.Visible = false;
            this.tChartGRV.Axes.Right.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Top.Automatic = true;
            // 
            // 
            // 
            this.tChartGRV.Axes.Top.Grid.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartGRV.Axes.Top.Grid.Visible = false;
            this.tChartGRV.Axes.Top.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartGRV.Axes.Top.Labels.Font.Size = 10;
            this.tChartGRV.Axes.Top.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Axes.Top.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartGRV.Axes.Top.Ticks.Color = System.Drawing.Color.Black;
            this.tChartGRV.Axes.Top.TicksInner.Visible = false;
            this.tChartGRV.Axes.Top.Visible = false;
            this.tChartGRV.Cursor = System.Windows.Forms.Cursors.Default;
            // 
            // 
            // 
            this.tChartGRV.Header.Font.Bold = true;
            this.tChartGRV.Header.Font.Brush.Color = System.Drawing.Color.Black;
            this.tChartGRV.Header.Font.Size = 18;
            this.tChartGRV.Header.Font.SizeFloat = 18F;
            this.tChartGRV.Header.Lines = new string[] {
        "TeeChart"};
            // 
            // 
            // 
            this.tChartGRV.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            // 
            // 
            // 
            this.tChartGRV.Legend.Font.Size = 10;
            this.tChartGRV.Legend.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartGRV.Legend.Shadow.Height = 0;
            this.tChartGRV.Legend.Shadow.Visible = true;
            this.tChartGRV.Legend.Shadow.Width = 0;
            // 
            // 
            // 
            this.tChartGRV.Legend.Title.Font.Bold = true;
            this.tChartGRV.Legend.Title.Pen.Visible = false;
            this.tChartGRV.Location = new System.Drawing.Point(6, 3);
            this.tChartGRV.Name = "tChartGRV";
            // 
            // 
            // 
            this.tChartGRV.Panel.Bevel.ColorOne = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tChartGRV.Panel.Bevel.ColorTwo = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.tChartGRV.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.tChartGRV.Panel.Brush.Color = System.Drawing.Color.White;
            this.tChartGRV.Size = new System.Drawing.Size(914, 450);
            this.tChartGRV.TabIndex = 0;
            // 
            // 
            // 
            this.tChartGRV.Walls.Back.ApplyDark = false;
            this.tChartGRV.Walls.Back.AutoHide = false;
            this.tChartGRV.Walls.Back.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartGRV.Walls.Back.Transparent = false;
            // 
            // 
            // 
            this.tChartGRV.Walls.Bottom.ApplyDark = false;
            this.tChartGRV.Walls.Bottom.AutoHide = false;
            this.tChartGRV.Walls.Bottom.Brush.Color = System.Drawing.Color.DarkGray;
            this.tChartGRV.Walls.Bottom.Pen.Color = System.Drawing.Color.DarkGray;
            // 
            // 
            // 
            this.tChartGRV.Walls.Left.ApplyDark = false;
            this.tChartGRV.Walls.Left.AutoHide = false;
            this.tChartGRV.Walls.Left.Brush.Color = System.Drawing.Color.Silver;
            this.tChartGRV.Walls.Left.Pen.Color = System.Drawing.Color.DarkGray;
            // 
            // 
            // 
            this.tChartGRV.Walls.Right.ApplyDark = false;
            this.tChartGRV.Walls.Right.AutoHide = false;
            this.tChartGRV.Walls.Right.Brush.Color = System.Drawing.Color.Silver;
            this.tChartGRV.Walls.Right.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartGRV.Walls.Visible = false;
            // 
            // lblQuelleGRV
            // 
            this.lblQuelleGRV.AutoSize = true;
            this.lblQuelleGRV.Location = new System.Drawing.Point(5, 459);
            this.lblQuelleGRV.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelleGRV.Name = "lblQuelleGRV";
            this.lblQuelleGRV.Size = new System.Drawing.Size(35, 13);
            this.lblQuelleGRV.TabIndex = 0;
            this.lblQuelleGRV.Text = "label1";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.pnlKnappschaft);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(934, 540);
            // 
            // pnlKnappschaft
            // 
            this.pnlKnappschaft.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            // 
            // pnlKnappschaft.ClientArea
            // 
            this.pnlKnappschaft.ClientArea.Controls.Add(this.lblHinweisKnappschaft);
            this.pnlKnappschaft.ClientArea.Controls.Add(this.tChartKnappschaft);
            this.pnlKnappschaft.ClientArea.Controls.Add(this.lblQuelleKnappschaft);
            this.pnlKnappschaft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlKnappschaft.Location = new System.Drawing.Point(0, 0);
            this.pnlKnappschaft.Name = "pnlKnappschaft";
            this.pnlKnappschaft.Size = new System.Drawing.Size(934, 540);
            this.pnlKnappschaft.TabIndex = 33;
            // 
            // lblHinweisKnappschaft
            // 
            this.lblHinweisKnappschaft.Location = new System.Drawing.Point(5, 478);
            this.lblHinweisKnappschaft.Margin = new System.Windows.Forms.Padding(3);
            this.lblHinweisKnappschaft.Name = "lblHinweisKnappschaft";
            this.lblHinweisKnappschaft.Size = new System.Drawing.Size(915, 34);
            this.lblHinweisKnappschaft.TabIndex = 1;
            this.lblHinweisKnappschaft.Text = "label1";
            // 
            // tChartKnappschaft
            // 
            // 
            // 
            // 
            this.tChartKnappschaft.Aspect.ColorPaletteIndex = -1;
            this.tChartKnappschaft.Aspect.ElevationFloat = 345D;
            this.tChartKnappschaft.Aspect.RotationFloat = 345D;
            this.tChartKnappschaft.Aspect.View3D = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Bottom.Automatic = true;
            this.tChartKnappschaft.Axes.Bottom.Grid.Centered = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Bottom.Grid.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.Bottom.Grid.Visible = false;
            this.tChartKnappschaft.Axes.Bottom.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Bottom.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.Bottom.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Bottom.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Bottom.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Bottom.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Depth.Automatic = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Depth.Grid.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.Depth.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Depth.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.Depth.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Depth.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Depth.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Depth.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.DepthTop.Automatic = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.DepthTop.Grid.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.DepthTop.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.DepthTop.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.DepthTop.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.DepthTop.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.DepthTop.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.DepthTop.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Left.Automatic = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(0)))));
            this.tChartKnappschaft.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.Left.Grid.Visible = false;
            this.tChartKnappschaft.Axes.Left.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Left.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.Left.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Left.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Left.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Left.TicksInner.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Right.Automatic = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Right.Grid.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.Right.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Right.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.Right.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Right.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Right.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Right.TicksInner.Visible = false;
            this.tChartKnappschaft.Axes.Right.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Top.Automatic = true;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Top.Grid.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            this.tChartKnappschaft.Axes.Top.Grid.Visible = false;
            this.tChartKnappschaft.Axes.Top.Grid.ZPosition = 0D;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Top.Labels.Font.Size = 10;
            this.tChartKnappschaft.Axes.Top.Labels.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Top.MinorTicks.Visible = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Axes.Top.Ticks.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Axes.Top.TicksInner.Visible = false;
            this.tChartKnappschaft.Axes.Top.Visible = false;
            this.tChartKnappschaft.Cursor = System.Windows.Forms.Cursors.Default;
            // 
            // 
            // 
            this.tChartKnappschaft.Header.Font.Bold = true;
            this.tChartKnappschaft.Header.Font.Brush.Color = System.Drawing.Color.Black;
            this.tChartKnappschaft.Header.Font.Size = 18;
            this.tChartKnappschaft.Header.Font.SizeFloat = 18F;
            this.tChartKnappschaft.Header.Lines = new string[] {
        "TeeChart"};
            // 
            // 
            // 
            this.tChartKnappschaft.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            // 
            // 
            // 
            this.tChartKnappschaft.Legend.Font.Size = 10;
            this.tChartKnappschaft.Legend.Font.SizeFloat = 10F;
            // 
            // 
            // 
            this.tChartKnappschaft.Legend.Shadow.Height = 0;
            this.tChartKnappschaft.Legend.Shadow.Visible = true;
            this.tChartKnappschaft.Legend.Shadow.Width = 0;
            // 
            // 
            // 
            this.tChartKnappschaft.Legend.Title.Font.Bold = true;
            this.tChartKnappschaft.Legend.Title.Pen.Visible = false;
            this.tChartKnappschaft.Location = new System.Drawing.Point(6, 3);
            this.tChartKnappschaft.Name = "tChartKnappschaft";
            // 
            // 
            // 
            this.tChartKnappschaft.Panel.Bevel.ColorOne = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tChartKnappschaft.Panel.Bevel.ColorTwo = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.tChartKnappschaft.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.tChartKnappschaft.Panel.Brush.Color = System.Drawing.Color.White;
            this.tChartKnappschaft.Size = new System.Drawing.Size(914, 450);
            this.tChartKnappschaft.TabIndex = 0;
            // 
            // 
            // 
            this.tChartKnappschaft.Walls.Back.ApplyDark = false;
            this.tChartKnappschaft.Walls.Back.AutoHide = false;
            this.tChartKnappschaft.Walls.Back.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartKnappschaft.Walls.Back.Transparent = false;
            // 
            // 
            // 
            this.tChartKnappschaft.Walls.Bottom.ApplyDark = false;
            this.tChartKnappschaft.Walls.Bottom.AutoHide = false;
            this.tChartKnappschaft.Walls.Bottom.Brush.Color = System.Drawing.Color.DarkGray;
            this.tChartKnappschaft.Walls.Bottom.Pen.Color = System.Drawing.Color.DarkGray;
            // 
            // 
            // 
            this.tChartKnappschaft.Walls.Left.ApplyDark = false;
            this.tChartKnappschaft.Walls.Left.AutoHide = false;
            this.tChartKnappschaft.Walls.Left.Brush.Color = System.Drawing.Color.Silver;
            this.tChartKnappschaft.Walls.Left.Pen.Color = System.Drawing.Color.DarkGray;
            // 
            // 
            // 
            this.tChartKnappschaft.Walls.Right.ApplyDark = false;
            this.tChartKnappschaft.Walls.Right.AutoHide = false;
            this.tChartKnappschaft.Walls.Right.Brush.Color = System.Drawing.Color.Silver;
            this.tChartKnappschaft.Walls.Right.Pen.Color = System.Drawing.Color.DarkGray;
            this.tChartKnappschaft.Walls.Visible = false;
            // 
            // lblQuelleKnappschaft
            // 
            this.lblQuelleKnappschaft.AutoSize = true;
            this.lblQuelleKnappschaft.Location = new System.Drawing.Point(5, 459);
            this.lblQuelleKnappschaft.Margin = new System.Windows.Forms.Padding(3);
            this.lblQuelleKnappschaft.Name = "lblQuelleKnappschaft";
            this.lblQuelleKnappschaft.Size = new System.Drawing.Size(35, 13);
            this.lblQuelleKnappschaft.TabIndex = 0;
            this.lblQuelleKnappschaft.Text = "label1";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(12, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(938, 566);
            this.ultraTabControl1.TabIndex = 33;
            ultraTab1.Key = "utabGRV";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Gesetzliche Rentenversicherung";
            ultraTab2.Key = "utabKnappschaft";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Knappschaft";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(934, 540);
            // 
            // DetailInfoBBG
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(963, 672);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "DetailInfoBBG";
            this.Text = "DetailInfoLoehne";
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.pnlGRV.ResumeLayout(false);
            this.pnlGRV.PerformLayout();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.pnlKnappschaft.ResumeLayout(false);
            this.pnlKnappschaft.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblQuelleGRV;
        private Infragistics.Win.Misc.UltraPanel pnlGRV;
        private Steema.TeeChart.TChart tChartGRV;
        private Infragistics.Win.Misc.UltraLabel lblHinweisGRV;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.Misc.UltraPanel pnlKnappschaft;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKnappschaft;
        private Steema.TeeChart.TChart tChartKnappschaft;
        private Infragistics.Win.Misc.UltraLabel lblQuelleKnappschaft;
    }
}
