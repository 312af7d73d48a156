namespace DrateMex.BIO.ApplicationFrames.BiometrischeRisiken
{
    partial class SchwereKrankheiten
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DSchwereKrankheiten column3DCylinderchartSchwereKrankheiten1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel linkLabel1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox3;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SchwereKrankheiten));
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.column3DCylinderchartSchwereKrankheiten1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DSchwereKrankheiten();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.linkLabel1 = new Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pictureBox3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.column3DCylinderchartSchwereKrankheiten1)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.ultraTabPageControl6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(973, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(216, 14);
            this.lblTitel.Text = "Absicherung bei einer schweren Krankheit";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(200, 602);
            this.btnAbbrechen.Text = "Schließen";
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(437, 602);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.label7);
            this.ultraTabPageControl1.Controls.Add(this.label6);
            this.ultraTabPageControl1.Controls.Add(this.label3);
            this.ultraTabPageControl1.Controls.Add(this.column3DCylinderchartSchwereKrankheiten1);
            this.ultraTabPageControl1.Controls.Add(this.label2);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(945, 536);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(2, 59);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(558, 20);
            this.label7.TabIndex = 59;
            this.label7.Tag = "labelBold";
            this.label7.Text = "Jährliche NEU-Erkrankungen in Deutschland:";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(2, 399);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(846, 30);
            this.label6.TabIndex = 58;
            this.label6.Tag = "";
            this.label6.Text = "Viele Betroffene müssen deshalb ihren Lebensstandard und vor allem auch den ihrer Familie nach unten schrauben. ";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 513);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(937, 20);
            this.label3.TabIndex = 57;
            this.label3.Tag = "";
            this.label3.Text = "Quelle: Krebsdaten.de, 31.12.2013 – Daten beziehen sich auf das Jahr 2012; Stiftung Deutsche Schlaganfall-Hilfe, Juli 2016; Deutscher Herzbericht 2014";
            // 
            // column3DCylinderchartSchwereKrankheiten1
            // 
            this.column3DCylinderchartSchwereKrankheiten1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.PE = paintElement1;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Labels.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.X2.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Labels.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Y2.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.ItemFormatString = "";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.ItemFormatString = "";
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Labels.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MajorGridLines.Visible = true;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.MinorGridLines.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.Axis.Z2.Visible = false;
            this.column3DCylinderchartSchwereKrankheiten1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.column3DCylinderchartSchwereKrankheiten1.ColorModel.AlphaLevel = ((byte)(150));
            this.column3DCylinderchartSchwereKrankheiten1.Location = new System.Drawing.Point(5, 82);
            this.column3DCylinderchartSchwereKrankheiten1.Name = "column3DCylinderchartSchwereKrankheiten1";
            this.column3DCylinderchartSchwereKrankheiten1.Size = new System.Drawing.Size(843, 311);
            this.column3DCylinderchartSchwereKrankheiten1.TabIndex = 60;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(2, 9);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(541, 39);
            this.label2.TabIndex = 56;
            this.label2.Text = "Jedes Jahr gibt es alleine in Deutschland um die 1.545.000 NEU-Erkrankungen bei Herzinfarkten, Krebs und Schlaganfällen.";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.linkLabel1);
            this.ultraTabPageControl2.Controls.Add(this.label9);
            this.ultraTabPageControl2.Controls.Add(this.label8);
            this.ultraTabPageControl2.Controls.Add(this.label5);
            this.ultraTabPageControl2.Controls.Add(this.label4);
            this.ultraTabPageControl2.Controls.Add(this.label1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(945, 536);
            // 
            // linkLabel1
            // 
            appearance1.FontData.BoldAsString = "False";
            appearance1.FontData.ItalicAsString = "False";
            appearance1.FontData.Name = "Arial";
            appearance1.FontData.SizeInPoints = 8.75F;
            appearance1.FontData.StrikeoutAsString = "False";
            appearance1.FontData.UnderlineAsString = "False";
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.linkLabel1.Appearance = appearance1;
            this.linkLabel1.Location = new System.Drawing.Point(189, 427);
            this.linkLabel1.Name = "linkLabel1";
            this.linkLabel1.Size = new System.Drawing.Size(46, 21);
            this.linkLabel1.TabIndex = 63;
            this.linkLabel1.TabStop = true;
            this.linkLabel1.UnderlineLinks = Infragistics.Win.FormattedLinkLabel.UnderlineLink.Never;
            this.linkLabel1.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.linkLabel1.Value = "<a href=\"hier.\">hier.</a>";
            this.linkLabel1.LinkClicked += new Infragistics.Win.FormattedLinkLabel.LinkClickedEventHandler(this.linkLabel1_LinkClicked);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(2, 427);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(191, 21);
            this.label9.TabIndex = 62;
            this.label9.Text = "Aktuelle Definitionen erhalten Sie";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(584, 156);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(334, 318);
            this.label8.TabIndex = 60;
            this.label8.Tag = "labelTop";
            this.label8.Text = resources.GetString("label8.Text");
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(293, 156);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(285, 266);
            this.label5.TabIndex = 59;
            this.label5.Tag = "labelTop";
            this.label5.Text = resources.GetString("label5.Text");
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(2, 156);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(285, 266);
            this.label4.TabIndex = 58;
            this.label4.Tag = "labelTop";
            this.label4.Text = resources.GetString("label4.Text");
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(2, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(867, 128);
            this.label1.TabIndex = 57;
            this.label1.Tag = "labelTop";
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.pictureBox1);
            this.ultraTabPageControl3.Controls.Add(this.label10);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(945, 536);
            // 
            // pictureBox1
            // 
            this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox1.Location = new System.Drawing.Point(3, 48);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(939, 485);
            this.pictureBox1.TabIndex = 59;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(2, 9);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(867, 36);
            this.label10.TabIndex = 58;
            this.label10.Tag = "labelTop";
            this.label10.Text = resources.GetString("label10.Text");
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.label11);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(945, 536);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(2, 9);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(923, 527);
            this.label11.TabIndex = 50;
            this.label11.Tag = "labelTop";
            this.label11.Text = resources.GetString("label11.Text");
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.pictureBox2);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(945, 536);
            // 
            // pictureBox2
            // 
            this.pictureBox2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox2.Location = new System.Drawing.Point(2, 9);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(709, 285);
            this.pictureBox2.TabIndex = 34;
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.pictureBox3);
            this.ultraTabPageControl6.Controls.Add(this.label12);
            this.ultraTabPageControl6.Controls.Add(this.label13);
            this.ultraTabPageControl6.Controls.Add(this.label14);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new System.Drawing.Size(945, 536);
            // 
            // pictureBox3
            // 
            this.pictureBox3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox3.Location = new System.Drawing.Point(5, 57);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(937, 342);
            this.pictureBox3.TabIndex = 51;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(2, 402);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(603, 26);
            this.label12.TabIndex = 50;
            this.label12.Tag = "labelBoldBig";
            this.label12.Text = "Gesund werden und kürzer treten heißt aber auch: ";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(2, 431);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(603, 102);
            this.label13.TabIndex = 49;
            this.label13.Tag = "labelTop";
            this.label13.Text = resources.GetString("label13.Text");
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(2, 9);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(836, 42);
            this.label14.TabIndex = 48;
            this.label14.Text = resources.GetString("label14.Text");
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl5);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl6);
            this.ultraTabControl1.Location = new System.Drawing.Point(12, 38);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(949, 562);
            this.ultraTabControl1.TabIndex = 46;
            ultraTab1.Key = "informationen";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Informationen";
            ultraTab2.Key = "definitionen";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Definitionen";
            ultraTab3.Key = "leistungskatalog";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Leistungskatalog";
            ultraTab4.Key = "finanzielleRuecklagen";
            ultraTab4.TabPage = this.ultraTabPageControl4;
            ultraTab4.Text = "Finanzielle Rücklagen";
            ultraTab5.Key = "medizinischeVersorgung";
            ultraTab5.TabPage = this.ultraTabPageControl5;
            ultraTab5.Text = "Medizinische Versorgung";
            ultraTab6.Key = "herzinfaktImDetail";
            ultraTab6.TabPage = this.ultraTabPageControl6;
            ultraTab6.Text = "Herzinfarkt im Detail";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab6});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(945, 536);
            // 
            // SchwereKrankheiten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(973, 631);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "SchwereKrankheiten";
            this.Text = "Biometrie-Rechner";
            this.Titel = "Absicherung bei einer schweren Krankheit";
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.column3DCylinderchartSchwereKrankheiten1)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
