namespace Tool_UI.ELLEREL.ApplicationFrames.Ausfinanzierung
{
    partial class InfoVerzoegerteAusfinanzierung
    {
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.lblSparbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBetragRentenBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DVerzoegerterAnsparbeginn();
            this.neSparleistungHeute = new Common_UI.Components.Input.CurrencyInput();
            this.neSparleistungVariabel = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnzahlJahre = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.animatedGif1 = new Common_UI.Components.AnimatedGif.AnimatedGif();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DVerzoegerterAnsparbeginn1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistungHeute)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistungVariabel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlJahre)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(638, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(205, 14);
            this.lblTitel.Text = "Verzögerter Beginn der Ausfinanzierung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(335, 388);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(209, 388);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblSparbetrag
            // 
            this.lblSparbetrag.AutoSize = true;
            this.lblSparbetrag.Location = new System.Drawing.Point(12, 42);
            this.lblSparbetrag.Name = "lblSparbetrag";
            this.lblSparbetrag.Size = new System.Drawing.Size(407, 14);
            this.lblSparbetrag.TabIndex = 32;
            this.lblSparbetrag.Text = "Für eine Rente von {0} pro Monat müssen Sie folgenden Sparbeitrag aufbringen. ";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 68);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(227, 14);
            this.label2.TabIndex = 33;
            this.label2.Text = "Sparbeitrag pro Monat bei Sparbeginn heute";
            // 
            // lblBetragRentenBeginn
            // 
            this.lblBetragRentenBeginn.AutoSize = true;
            this.lblBetragRentenBeginn.Location = new System.Drawing.Point(12, 94);
            this.lblBetragRentenBeginn.Name = "lblBetragRentenBeginn";
            this.lblBetragRentenBeginn.Size = new System.Drawing.Size(208, 14);
            this.lblBetragRentenBeginn.TabIndex = 34;
            this.lblBetragRentenBeginn.Text = "Sparbeitrag pro Monat bei Sparbeginn in";
            // 
            // cylinderColumnChart3DVerzoegerterAnsparbeginn1
            // 
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Location = new System.Drawing.Point(12, 135);
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Name = "cylinderColumnChart3DVerzoegerterAnsparbeginn1";
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.Size = new System.Drawing.Size(386, 236);
            this.cylinderColumnChart3DVerzoegerterAnsparbeginn1.TabIndex = 332;
            // 
            // neSparleistungHeute
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparleistungHeute.Appearance = appearance1;
            this.neSparleistungHeute.AutoSize = false;
            this.neSparleistungHeute.Location = new System.Drawing.Point(512, 65);
            this.neSparleistungHeute.Name = "neSparleistungHeute";
            this.neSparleistungHeute.PromptChar = ' ';
            this.neSparleistungHeute.ReadOnly = true;
            this.neSparleistungHeute.Size = new System.Drawing.Size(121, 22);
            this.neSparleistungHeute.TabIndex = 333;
            this.neSparleistungHeute.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSparleistungHeute.TabStop = false;
            // 
            // neSparleistungVariabel
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparleistungVariabel.Appearance = appearance2;
            this.neSparleistungVariabel.AutoSize = false;
            this.neSparleistungVariabel.Location = new System.Drawing.Point(512, 91);
            this.neSparleistungVariabel.Name = "neSparleistungVariabel";
            this.neSparleistungVariabel.PromptChar = ' ';
            this.neSparleistungVariabel.ReadOnly = true;
            this.neSparleistungVariabel.Size = new System.Drawing.Size(121, 22);
            this.neSparleistungVariabel.TabIndex = 334;
            this.neSparleistungVariabel.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSparleistungVariabel.TabStop = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(317, 94);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(39, 14);
            this.label1.TabIndex = 335;
            this.label1.Text = "Jahren";
            // 
            // cbAnzahlJahre
            // 
            this.cbAnzahlJahre.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnzahlJahre.Location = new System.Drawing.Point(247, 91);
            this.cbAnzahlJahre.Name = "cbAnzahlJahre";
            this.cbAnzahlJahre.Size = new System.Drawing.Size(64, 21);
            this.cbAnzahlJahre.TabIndex = 336;
            this.cbAnzahlJahre.ValueChanged += new System.EventHandler(this.cbAnzahlJahre_SelectedIndexChanged);
            // 
            // animatedGif1
            // 
            this.animatedGif1.GifImage = null;
            this.animatedGif1.Location = new System.Drawing.Point(414, 146);
            this.animatedGif1.Name = "animatedGif1";
            this.animatedGif1.ReverseAtEnd = false;
            this.animatedGif1.Size = new System.Drawing.Size(254, 188);
            this.animatedGif1.Style = null;
            this.animatedGif1.TabIndex = 338;
            // 
            // InfoVerzoegerteAusfinanzierung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(638, 417);
            this.Controls.Add(this.animatedGif1);
            this.Controls.Add(this.cbAnzahlJahre);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.neSparleistungVariabel);
            this.Controls.Add(this.neSparleistungHeute);
            this.Controls.Add(this.cylinderColumnChart3DVerzoegerterAnsparbeginn1);
            this.Controls.Add(this.lblBetragRentenBeginn);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.lblSparbetrag);
            this.Name = "InfoVerzoegerteAusfinanzierung";
            this.Text = "Verzögerter Beginn der Ausfinanzierung";
            this.Titel = "Verzögerter Beginn der Ausfinanzierung";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.InfoVerzoegerteAusfinanzierung_FormClosed);
            this.Controls.SetChildIndex(this.lblSparbetrag, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.lblBetragRentenBeginn, 0);
            this.Controls.SetChildIndex(this.cylinderColumnChart3DVerzoegerterAnsparbeginn1, 0);
            this.Controls.SetChildIndex(this.neSparleistungHeute, 0);
            this.Controls.SetChildIndex(this.neSparleistungVariabel, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.cbAnzahlJahre, 0);
            this.Controls.SetChildIndex(this.animatedGif1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DVerzoegerterAnsparbeginn1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistungHeute)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistungVariabel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlJahre)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private Infragistics.Win.Misc.UltraLabel lblSparbetrag;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel lblBetragRentenBeginn;
        private Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DVerzoegerterAnsparbeginn cylinderColumnChart3DVerzoegerterAnsparbeginn1;
        protected Common_UI.Components.Input.CurrencyInput neSparleistungHeute;
        protected Common_UI.Components.Input.CurrencyInput neSparleistungVariabel;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnzahlJahre;
        private Common_UI.Components.AnimatedGif.AnimatedGif animatedGif1;
    }
}
