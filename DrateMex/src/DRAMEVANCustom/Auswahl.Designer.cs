namespace DrateMex.DRAMEVANCustom
{
    partial class Auswahl
    {
        private System.ComponentModel.IContainer components;

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRel1 = new DrateMex.CustomControls.BelmeRel();
            this.uTabDetails = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.belmeRelDetail1 = new DrateMex.CustomControls.BelmeRelDetail();
            this.bindingProdukteRentenleistung = new System.Windows.Forms.BindingSource(this.components);
            this.grpProduktauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.calcBeitragsvorgabeEcht = new Common_UI.ButtonControls.CalcButton();
            this.uTabCtrlProdukte = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.infoHinweis = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cylinderColumnChart3DNettoRendite1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite();
            this.pnlAnlageLegende = new Infragistics.Win.Misc.UltraPanel();
            this.lblErgebnisAnlagewuensche = new Infragistics.Win.Misc.UltraLabel();
            this.Label16 = new Infragistics.Win.Misc.UltraLabel();
            this.Label15 = new Infragistics.Win.Misc.UltraLabel();
            this.Label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoProduktauswahl = new Common_UI.ButtonControls.InfoButton();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktauswahl = new System.Windows.Forms.BindingSource(this.components);
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.infoWertentwicklung = new Common_UI.ButtonControls.InfoButton();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.grpDetailanalyse = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnProduktanalyse = new Common_UI.ButtonControls.DetailButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.uTabDetails.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpProduktauswahl)).BeginInit();
            this.grpProduktauswahl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uTabCtrlProdukte)).BeginInit();
            this.uTabCtrlProdukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).BeginInit();
            this.pnlAnlageLegende.ClientArea.SuspendLayout();
            this.pnlAnlageLegende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyse)).BeginInit();
            this.grpDetailanalyse.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).BeginInit();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.belmeRel1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(790, 116);
            // 
            // belmeRel1
            // 
            this.belmeRel1.BackColor = System.Drawing.Color.White;
            this.belmeRel1.Location = new System.Drawing.Point(2, 4);
            this.belmeRel1.Name = "belmeRel1";
            this.belmeRel1.Size = new System.Drawing.Size(787, 110);
            this.belmeRel1.Style = null;
            this.belmeRel1.TabIndex = 0;
            this.belmeRel1.Tag = "ignore";
            // 
            // uTabDetails
            // 
            this.uTabDetails.Controls.Add(this.belmeRelDetail1);
            this.uTabDetails.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabDetails.Name = "uTabDetails";
            this.uTabDetails.Size = new System.Drawing.Size(790, 116);
            // 
            // belmeRelDetail1
            // 
            this.belmeRelDetail1.BackColor = System.Drawing.Color.White;
            this.belmeRelDetail1.Location = new System.Drawing.Point(2, 4);
            this.belmeRelDetail1.Name = "belmeRelDetail1";
            this.belmeRelDetail1.Size = new System.Drawing.Size(787, 110);
            this.belmeRelDetail1.Style = null;
            this.belmeRelDetail1.TabIndex = 0;
            this.belmeRelDetail1.Tag = "ignore";
            // 
            // bindingProdukteRentenleistung
            // 
            this.bindingProdukteRentenleistung.DataSource = typeof(Common_Core.Model.SzenarioDaten.VersorgungswegRente);
            // 
            // grpProduktauswahl
            // 
            this.grpProduktauswahl.Controls.Add(this.calcBeitragsvorgabeEcht);
            this.grpProduktauswahl.Controls.Add(this.uTabCtrlProdukte);
            this.grpProduktauswahl.Controls.Add(this.infoHinweis);
            this.grpProduktauswahl.Controls.Add(this.label1);
            this.grpProduktauswahl.Controls.Add(this.cylinderColumnChart3DNettoRendite1);
            this.grpProduktauswahl.Controls.Add(this.pnlAnlageLegende);
            this.grpProduktauswahl.Controls.Add(this.label5);
            this.grpProduktauswahl.Controls.Add(this.label11);
            this.grpProduktauswahl.Controls.Add(this.btnInfoProduktauswahl);
            this.grpProduktauswahl.Controls.Add(this.cbProduktauswahl);
            this.grpProduktauswahl.Controls.Add(this.btnBeitragsErfassung);
            this.grpProduktauswahl.Controls.Add(this.label6);
            this.grpProduktauswahl.Controls.Add(this.infoWertentwicklung);
            this.grpProduktauswahl.Controls.Add(this.cbWertentwicklung);
            this.grpProduktauswahl.Location = new System.Drawing.Point(6, 4);
            this.grpProduktauswahl.Name = "grpProduktauswahl";
            this.grpProduktauswahl.Size = new System.Drawing.Size(810, 508);
            this.grpProduktauswahl.TabIndex = 0;
            this.grpProduktauswahl.Text = "Produktauswahl zur Bedarfsdeckung ";
            // 
            // calcBeitragsvorgabeEcht
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.ForeColor = System.Drawing.Color.Blue;
            this.calcBeitragsvorgabeEcht.Appearance = appearance1;
            this.calcBeitragsvorgabeEcht.BackColorInternal = System.Drawing.Color.Blue;
            this.calcBeitragsvorgabeEcht.ForeColor = System.Drawing.Color.Blue;
            this.calcBeitragsvorgabeEcht.Location = new System.Drawing.Point(651, 282);
            this.calcBeitragsvorgabeEcht.Name = "calcBeitragsvorgabeEcht";
            this.calcBeitragsvorgabeEcht.Size = new System.Drawing.Size(151, 25);
            this.calcBeitragsvorgabeEcht.TabIndex = 114;
            this.calcBeitragsvorgabeEcht.TabStop = false;
            this.calcBeitragsvorgabeEcht.Tag = "calcButtonBig";
            this.calcBeitragsvorgabeEcht.Text = "alle Produkte";
            this.calcBeitragsvorgabeEcht.Click += new System.EventHandler(this.calcBeitragsvorgabeEcht_Click);
            // 
            // uTabCtrlProdukte
            // 
            this.uTabCtrlProdukte.Controls.Add(this.ultraTabSharedControlsPage1);
            this.uTabCtrlProdukte.Controls.Add(this.ultraTabPageControl1);
            this.uTabCtrlProdukte.Controls.Add(this.uTabDetails);
            this.uTabCtrlProdukte.Location = new System.Drawing.Point(8, 49);
            this.uTabCtrlProdukte.Name = "uTabCtrlProdukte";
            this.uTabCtrlProdukte.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.uTabCtrlProdukte.Size = new System.Drawing.Size(794, 142);
            this.uTabCtrlProdukte.TabIndex = 113;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Überblick";
            ultraTab2.Key = "uTabDetails";
            ultraTab2.TabPage = this.uTabDetails;
            ultraTab2.Text = "Produktanalysen, Volatium, Infos";
            this.uTabCtrlProdukte.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(790, 116);
            // 
            // infoHinweis
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoHinweis.Appearance = appearance2;
            this.infoHinweis.BackColorInternal = System.Drawing.Color.Red;
            this.infoHinweis.ForeColor = System.Drawing.Color.Red;
            this.infoHinweis.Location = new System.Drawing.Point(736, 194);
            this.infoHinweis.Name = "infoHinweis";
            this.infoHinweis.Size = new System.Drawing.Size(22, 22);
            this.infoHinweis.TabIndex = 112;
            this.infoHinweis.TabStop = false;
            this.infoHinweis.Tag = "infoButton";
            this.infoHinweis.Text = "infoButton1";
            this.infoHinweis.Click += new System.EventHandler(this.infoHinweis_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(21, 194);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(717, 22);
            this.label1.TabIndex = 111;
            this.label1.Text = "Hinweis: Die Bruttobeiträge sind mit dem nötigen Sparbeitrag zur Bedarfsdeckung bzw. mit dem maximalen Sparbeitrag vorbelegt.";
            // 
            // cylinderColumnChart3DNettoRendite1
            // 
            this.cylinderColumnChart3DNettoRendite1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DNettoRendite1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DNettoRendite1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DNettoRendite1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DNettoRendite1.Location = new System.Drawing.Point(3, 223);
            this.cylinderColumnChart3DNettoRendite1.Name = "cylinderColumnChart3DNettoRendite1";
            this.cylinderColumnChart3DNettoRendite1.Size = new System.Drawing.Size(639, 279);
            this.cylinderColumnChart3DNettoRendite1.TabIndex = 110;
            // 
            // pnlAnlageLegende
            // 
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.lblErgebnisAnlagewuensche);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label16);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label15);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.Label14);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbBedingtGeeignet);
            this.pnlAnlageLegende.ClientArea.Controls.Add(this.pcbUngeeignet);
            this.pnlAnlageLegende.Location = new System.Drawing.Point(639, 352);
            this.pnlAnlageLegende.Name = "pnlAnlageLegende";
            this.pnlAnlageLegende.Size = new System.Drawing.Size(169, 130);
            this.pnlAnlageLegende.TabIndex = 109;
            // 
            // lblErgebnisAnlagewuensche
            // 
            this.lblErgebnisAnlagewuensche.AutoSize = true;
            this.lblErgebnisAnlagewuensche.Location = new System.Drawing.Point(3, 5);
            this.lblErgebnisAnlagewuensche.Name = "lblErgebnisAnlagewuensche";
            this.lblErgebnisAnlagewuensche.Size = new System.Drawing.Size(132, 14);
            this.lblErgebnisAnlagewuensche.TabIndex = 76;
            this.lblErgebnisAnlagewuensche.Text = "Ergebnis Anlagewünsche";
            // 
            // Label16
            // 
            this.Label16.BackColorInternal = System.Drawing.Color.Transparent;
            this.Label16.Location = new System.Drawing.Point(39, 94);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(113, 32);
            this.Label16.TabIndex = 72;
            this.Label16.Text = "empfehlenswert";
            // 
            // Label15
            // 
            this.Label15.BackColorInternal = System.Drawing.Color.Transparent;
            this.Label15.Location = new System.Drawing.Point(39, 62);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(97, 32);
            this.Label15.TabIndex = 71;
            this.Label15.Text = "eingeschränkt empfehlenswert";
            // 
            // Label14
            // 
            this.Label14.BackColorInternal = System.Drawing.Color.Transparent;
            this.Label14.Location = new System.Drawing.Point(39, 27);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(105, 31);
            this.Label14.TabIndex = 70;
            this.Label14.Text = "nicht empfehlenswert";
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbGeeignet.Location = new System.Drawing.Point(5, 98);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 75;
            // 
            // pcbBedingtGeeignet
            // 
            this.pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbBedingtGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBedingtGeeignet.Location = new System.Drawing.Point(5, 64);
            this.pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
            this.pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtGeeignet.TabIndex = 74;
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUngeeignet.Location = new System.Drawing.Point(5, 30);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 73;
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.label5.Location = new System.Drawing.Point(651, 226);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(154, 22);
            this.label5.TabIndex = 108;
            this.label5.Text = "Beitragsvorgabe";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(8, 19);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(159, 23);
            this.label11.TabIndex = 107;
            this.label11.Text = "Produktvergleich mittels";
            // 
            // btnInfoProduktauswahl
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.Appearance = appearance3;
            this.btnInfoProduktauswahl.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.ForeColor = System.Drawing.Color.Red;
            this.btnInfoProduktauswahl.Location = new System.Drawing.Point(174, 19);
            this.btnInfoProduktauswahl.Name = "btnInfoProduktauswahl";
            this.btnInfoProduktauswahl.Size = new System.Drawing.Size(22, 22);
            this.btnInfoProduktauswahl.TabIndex = 106;
            this.btnInfoProduktauswahl.TabStop = false;
            this.btnInfoProduktauswahl.Tag = "infoButton";
            this.btnInfoProduktauswahl.Click += new System.EventHandler(this.btnInfoProduktauswahl_Click);
            // 
            // cbProduktauswahl
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.cbProduktauswahl.Appearance = appearance4;
            this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
            this.cbProduktauswahl.DisplayMember = "Value";
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktauswahl.Location = new System.Drawing.Point(200, 19);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(160, 21);
            this.cbProduktauswahl.TabIndex = 105;
            this.cbProduktauswahl.ValueMember = "Key";
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // btnBeitragsErfassung
            // 
            appearance5.BackColor = System.Drawing.Color.Blue;
            appearance5.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Appearance = appearance5;
            this.btnBeitragsErfassung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(651, 251);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(151, 25);
            this.btnBeitragsErfassung.TabIndex = 2;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "einzelnes Produkt";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(391, 19);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(200, 23);
            this.label6.TabIndex = 8;
            this.label6.Text = "angenommene Wertentwicklung";
            // 
            // infoWertentwicklung
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoWertentwicklung.Appearance = appearance6;
            this.infoWertentwicklung.BackColorInternal = System.Drawing.Color.Red;
            this.infoWertentwicklung.ForeColor = System.Drawing.Color.Red;
            this.infoWertentwicklung.Location = new System.Drawing.Point(597, 19);
            this.infoWertentwicklung.Name = "infoWertentwicklung";
            this.infoWertentwicklung.Size = new System.Drawing.Size(22, 22);
            this.infoWertentwicklung.TabIndex = 6;
            this.infoWertentwicklung.TabStop = false;
            this.infoWertentwicklung.Tag = "infoButton";
            this.infoWertentwicklung.Text = "infoButton1";
            this.infoWertentwicklung.Click += new System.EventHandler(this.infoWertentwicklung_Click);
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbWertentwicklung.Location = new System.Drawing.Point(625, 19);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(55, 21);
            this.cbWertentwicklung.TabIndex = 33;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
            // 
            // grpDetailanalyse
            // 
            this.grpDetailanalyse.Controls.Add(this.btnProduktanalyse);
            this.grpDetailanalyse.Controls.Add(this.label4);
            this.grpDetailanalyse.Location = new System.Drawing.Point(6, 518);
            this.grpDetailanalyse.Name = "grpDetailanalyse";
            this.grpDetailanalyse.Size = new System.Drawing.Size(810, 48);
            this.grpDetailanalyse.TabIndex = 2;
            this.grpDetailanalyse.Text = "Detailanalysen zu den Produkten ";
            // 
            // btnProduktanalyse
            // 
            appearance7.BackColor = System.Drawing.Color.Green;
            appearance7.ForeColor = System.Drawing.Color.Green;
            this.btnProduktanalyse.Appearance = appearance7;
            this.btnProduktanalyse.BackColorInternal = System.Drawing.Color.Green;
            this.btnProduktanalyse.ForeColor = System.Drawing.Color.Green;
            this.btnProduktanalyse.Location = new System.Drawing.Point(625, 15);
            this.btnProduktanalyse.Name = "btnProduktanalyse";
            this.btnProduktanalyse.Size = new System.Drawing.Size(177, 25);
            this.btnProduktanalyse.TabIndex = 3;
            this.btnProduktanalyse.TabStop = false;
            this.btnProduktanalyse.Tag = "detailButtonBig";
            this.btnProduktanalyse.Text = "Produktanalysen";
            this.btnProduktanalyse.Click += new System.EventHandler(this.btnProduktanalyse_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(7, 15);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(563, 25);
            this.label4.TabIndex = 1;
            this.label4.Text = "Produktanalysen zum Beitrags- und Rentenverlauf über die gesamte Anspar- und Leistungsphase";
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 52;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(358, 14);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske 'Schichtenvergleich' kein Produkt ausgewählt.";
            // 
            // Auswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.grpProduktauswahl);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Controls.Add(this.grpDetailanalyse);
            this.Name = "Auswahl";
            this.Size = new System.Drawing.Size(830, 623);
            this.Load += new System.EventHandler(this.Auswahl_Load);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.uTabDetails.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingProdukteRentenleistung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpProduktauswahl)).EndInit();
            this.grpProduktauswahl.ResumeLayout(false);
            this.grpProduktauswahl.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uTabCtrlProdukte)).EndInit();
            this.uTabCtrlProdukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DNettoRendite1)).EndInit();
            this.pnlAnlageLegende.ClientArea.ResumeLayout(false);
            this.pnlAnlageLegende.ClientArea.PerformLayout();
            this.pnlAnlageLegende.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailanalyse)).EndInit();
            this.grpDetailanalyse.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).EndInit();
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.BindingSource bindingProdukteRentenleistung;
        protected Infragistics.Win.Misc.UltraGroupBox grpDetailanalyse;
        private Common_UI.ButtonControls.DetailButton btnProduktanalyse;
        private Infragistics.Win.Misc.UltraLabel label4;
        protected Infragistics.Win.Misc.UltraLabel Label14;
        protected Infragistics.Win.Misc.UltraLabel Label15;
        protected Infragistics.Win.Misc.UltraLabel Label16;
        private Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        protected Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraLabel label11;
        protected Common_UI.ButtonControls.InfoButton btnInfoProduktauswahl;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        public Infragistics.Win.Misc.UltraGroupBox grpProduktauswahl;
        protected Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtGeeignet;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
        protected Infragistics.Win.Misc.UltraPanel pnlAnlageLegende;
        protected Infragistics.Win.Misc.UltraLabel lblErgebnisAnlagewuensche;
        private Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DNettoRendite cylinderColumnChart3DNettoRendite1;
        private Common_UI.ButtonControls.InfoButton infoHinweis;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.ButtonControls.InfoButton infoWertentwicklung;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbWertentwicklung;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl uTabCtrlProdukte;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabDetails;
        private DrateMex.CustomControls.BelmeRel belmeRel1;
        private DrateMex.CustomControls.BelmeRelDetail belmeRelDetail1;
        private System.Windows.Forms.BindingSource bindingProduktauswahl;
        private Common_UI.ButtonControls.CalcButton calcBeitragsvorgabeEcht;
    }
}
