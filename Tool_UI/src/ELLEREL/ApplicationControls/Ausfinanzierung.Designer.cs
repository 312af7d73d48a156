using System;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Enums;
using Common_UI;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Interfaces;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Types;
using Common_Base_Calc.Types.Enums;


namespace Tool_UI.ELLEREL.ApplicationControls {
    partial class Ausfinanzierung : UIBasis {

        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraGroupBox gbAusfinanzierungMitBasisrente;
        private Infragistics.Win.Misc.UltraPanel panel2;
        protected System.Windows.Forms.RadioButton rdbProduktVarianteKlassisch;
        protected System.Windows.Forms.RadioButton rdbProduktvarianteFondsgebunden;
        protected Common_UI.Components.Input.CurrencyInput neNoetigerSparbeitrag;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Common_UI.Components.Input.CurrencyInput neBedarfNebenkostenRentenbeginn;
        protected Infragistics.Win.Misc.UltraLabel lblJahresBruttoVI;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        protected Infragistics.Win.Misc.UltraLabel lblBeitragsvorgabe;
        protected Common_UI.Components.Input.CurrencyInput neSummeSteuerersparnis;
        protected Infragistics.Win.Misc.UltraLabel label8;
        private Common_Base.Charting.PieChart3D.PieChart3DAusfinanzierung pieChart3DAusfinanzierung;
        protected System.Windows.Forms.RadioButton rdbSteuerersparnisRentenbeginn;
        protected System.Windows.Forms.RadioButton rdbSteuerersparnisAktJahr;
        protected Infragistics.Win.Misc.UltraLabel label7;
        protected Common_UI.Components.Input.CurrencyInput neNettobeitrag;
        protected Infragistics.Win.Misc.UltraLabel label6;
        protected Common_UI.Components.Input.CurrencyInput neSteuerersparnis;
        protected Infragistics.Win.Misc.UltraLabel label4;
        protected Common_UI.Components.Input.CurrencyInput neBruttobeitrag;
        protected Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabe;
        private Infragistics.Win.Misc.UltraGroupBox gbLeistungBasisrente;
        protected Infragistics.Win.Misc.UltraLabel lblVerzoegerterBeginnAusfinanzierung;
        protected Common_UI.Components.Input.CurrencyInput neRentenauszahlungRentenbeginn;
        protected Infragistics.Win.Misc.UltraLabel lblAusfinanzierungsfaktorNK;
        public Common_UI.ButtonControls.DetailButton btnDetailHoechstbeitragBasisversorgung;
        public Common_UI.ButtonControls.DetailButton detailButtonProduktanalysen;
        public Common_UI.ButtonControls.DetailButton detailButtonBeitraegeAnsparphase;
        protected Common_UI.ButtonControls.CalcButton btnVerzoegerteAusfinanzierung;
        protected Common_UI.ButtonControls.InfoButton btnInfoAusfinanzierung;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement4 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.gbAusfinanzierungMitBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbProduktVarianteKlassisch = new System.Windows.Forms.RadioButton();
            this.rdbProduktvarianteFondsgebunden = new System.Windows.Forms.RadioButton();
            this.neNoetigerSparbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBedarfNebenkostenRentenbeginn = new Common_UI.Components.Input.CurrencyInput();
            this.lblJahresBruttoVI = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailButtonProduktanalysen = new Common_UI.ButtonControls.DetailButton();
            this.detailButtonBeitraegeAnsparphase = new Common_UI.ButtonControls.DetailButton();
            this.btnDetailHoechstbeitragBasisversorgung = new Common_UI.ButtonControls.DetailButton();
            this.neSummeSteuerersparnis = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.pieChart3DAusfinanzierung = new Common_Base.Charting.PieChart3D.PieChart3DAusfinanzierung();
            this.rdbSteuerersparnisRentenbeginn = new System.Windows.Forms.RadioButton();
            this.rdbSteuerersparnisAktJahr = new System.Windows.Forms.RadioButton();
            this.neNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuerersparnis = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neBruttobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeitragsvorgabe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblBeitragsvorgabe = new Infragistics.Win.Misc.UltraLabel();
            this.gbLeistungBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfoAusfinanzierung = new Common_UI.ButtonControls.InfoButton();
            this.btnVerzoegerteAusfinanzierung = new Common_UI.ButtonControls.CalcButton();
            this.lblVerzoegerterBeginnAusfinanzierung = new Infragistics.Win.Misc.UltraLabel();
            this.neRentenauszahlungRentenbeginn = new Common_UI.Components.Input.CurrencyInput();
            this.lblAusfinanzierungsfaktorNK = new Infragistics.Win.Misc.UltraLabel();
            this.gbAusfinanzierungMitBasisrente.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigerSparbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBedarfNebenkostenRentenbeginn)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerersparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAusfinanzierung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).BeginInit();
            this.gbLeistungBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenauszahlungRentenbeginn)).BeginInit();
            this.SuspendLayout();
            // 
            // gbAusfinanzierungMitBasisrente
            // 
            this.gbAusfinanzierungMitBasisrente.Controls.Add(this.panel2);
            this.gbAusfinanzierungMitBasisrente.Controls.Add(this.neNoetigerSparbeitrag);
            this.gbAusfinanzierungMitBasisrente.Controls.Add(this.label1);
            this.gbAusfinanzierungMitBasisrente.Controls.Add(this.neBedarfNebenkostenRentenbeginn);
            this.gbAusfinanzierungMitBasisrente.Controls.Add(this.lblJahresBruttoVI);
            this.gbAusfinanzierungMitBasisrente.Location = new System.Drawing.Point(14, 10);
            this.gbAusfinanzierungMitBasisrente.Name = "gbAusfinanzierungMitBasisrente";
            this.gbAusfinanzierungMitBasisrente.Size = new System.Drawing.Size(675, 77);
            this.gbAusfinanzierungMitBasisrente.TabIndex = 333;
            this.gbAusfinanzierungMitBasisrente.TabStop = false;
            this.gbAusfinanzierungMitBasisrente.Text = "Ausfinanzierung der Nebenkosten mit einer Basisrente";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbProduktVarianteKlassisch);
            this.panel2.ClientArea.Controls.Add(this.rdbProduktvarianteFondsgebunden);
            this.panel2.Location = new System.Drawing.Point(307, 45);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(235, 22);
            this.panel2.TabIndex = 335;
            // 
            // rdbProduktVarianteKlassisch
            // 
            this.rdbProduktVarianteKlassisch.Checked = true;
            this.rdbProduktVarianteKlassisch.Location = new System.Drawing.Point(0, 0);
            this.rdbProduktVarianteKlassisch.Name = "rdbProduktVarianteKlassisch";
            this.rdbProduktVarianteKlassisch.Size = new System.Drawing.Size(103, 22);
            this.rdbProduktVarianteKlassisch.TabIndex = 20;
            this.rdbProduktVarianteKlassisch.TabStop = true;
            this.rdbProduktVarianteKlassisch.Text = "klassisch";
            this.rdbProduktVarianteKlassisch.CheckedChanged += new System.EventHandler(this.rdbProduktVariante_CheckedChanged);
            // 
            // rdbProduktvarianteFondsgebunden
            // 
            this.rdbProduktvarianteFondsgebunden.Location = new System.Drawing.Point(113, 0);
            this.rdbProduktvarianteFondsgebunden.Name = "rdbProduktvarianteFondsgebunden";
            this.rdbProduktvarianteFondsgebunden.Size = new System.Drawing.Size(128, 22);
            this.rdbProduktvarianteFondsgebunden.TabIndex = 21;
            this.rdbProduktvarianteFondsgebunden.Text = "fondsgebunden";
            // 
            // neNoetigerSparbeitrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNoetigerSparbeitrag.Appearance = appearance1;
            this.neNoetigerSparbeitrag.AutoSize = false;
            this.neNoetigerSparbeitrag.Location = new System.Drawing.Point(545, 47);
            this.neNoetigerSparbeitrag.Name = "neNoetigerSparbeitrag";
            this.neNoetigerSparbeitrag.PromptChar = ' ';
            this.neNoetigerSparbeitrag.ReadOnly = true;
            this.neNoetigerSparbeitrag.Size = new System.Drawing.Size(121, 22);
            this.neNoetigerSparbeitrag.TabIndex = 338;
            this.neNoetigerSparbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(6, 45);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(356, 22);
            this.label1.TabIndex = 337;
            this.label1.Text = "nötiger Sparbeitrag pro Monat bei Produktvariante";
            // 
            // neBedarfNebenkostenRentenbeginn
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBedarfNebenkostenRentenbeginn.Appearance = appearance2;
            this.neBedarfNebenkostenRentenbeginn.AutoSize = false;
            this.neBedarfNebenkostenRentenbeginn.Location = new System.Drawing.Point(546, 21);
            this.neBedarfNebenkostenRentenbeginn.Name = "neBedarfNebenkostenRentenbeginn";
            this.neBedarfNebenkostenRentenbeginn.PromptChar = ' ';
            this.neBedarfNebenkostenRentenbeginn.ReadOnly = true;
            this.neBedarfNebenkostenRentenbeginn.Size = new System.Drawing.Size(121, 22);
            this.neBedarfNebenkostenRentenbeginn.TabIndex = 336;
            this.neBedarfNebenkostenRentenbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblJahresBruttoVI
            // 
            this.lblJahresBruttoVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblJahresBruttoVI.Location = new System.Drawing.Point(6, 19);
            this.lblJahresBruttoVI.Name = "lblJahresBruttoVI";
            this.lblJahresBruttoVI.Size = new System.Drawing.Size(356, 22);
            this.lblJahresBruttoVI.TabIndex = 335;
            this.lblJahresBruttoVI.Text = "Nebenkosten pro Monat zu Rentenbeginn";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.detailButtonProduktanalysen);
            this.groupBox1.Controls.Add(this.detailButtonBeitraegeAnsparphase);
            this.groupBox1.Controls.Add(this.btnDetailHoechstbeitragBasisversorgung);
            this.groupBox1.Controls.Add(this.neSummeSteuerersparnis);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.pieChart3DAusfinanzierung);
            this.groupBox1.Controls.Add(this.rdbSteuerersparnisRentenbeginn);
            this.groupBox1.Controls.Add(this.rdbSteuerersparnisAktJahr);
            this.groupBox1.Controls.Add(this.neNettobeitrag);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.neSteuerersparnis);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.neBruttobeitrag);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.cbBeitragsvorgabe);
            this.groupBox1.Controls.Add(this.lblBeitragsvorgabe);
            this.groupBox1.Location = new System.Drawing.Point(14, 93);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(675, 360);
            this.groupBox1.TabIndex = 334;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Förderung der Basisrente";
            // 
            // detailButtonProduktanalysen
            // 
            this.detailButtonProduktanalysen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.detailButtonProduktanalysen.BackColor = System.Drawing.Color.Green;
            this.detailButtonProduktanalysen.ForeColor = System.Drawing.Color.Green;
            this.detailButtonProduktanalysen.Location = new System.Drawing.Point(518, 329);
            this.detailButtonProduktanalysen.Name = "detailButtonProduktanalysen";
            this.detailButtonProduktanalysen.Size = new System.Drawing.Size(22, 22);
            this.detailButtonProduktanalysen.TabIndex = 347;
            this.detailButtonProduktanalysen.TabStop = false;
            this.detailButtonProduktanalysen.Tag = "detailButton";
            this.detailButtonProduktanalysen.Click += new System.EventHandler(this.detailButtonProduktanalysen_Click);
            // 
            // detailButtonBeitraegeAnsparphase
            // 
            this.detailButtonBeitraegeAnsparphase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.detailButtonBeitraegeAnsparphase.Location = new System.Drawing.Point(518, 168);
            this.detailButtonBeitraegeAnsparphase.Name = "detailButtonBeitraegeAnsparphase";
            this.detailButtonBeitraegeAnsparphase.Size = new System.Drawing.Size(22, 22);
            this.detailButtonBeitraegeAnsparphase.TabStop = false;
            this.detailButtonBeitraegeAnsparphase.Tag = "detailButton";
            this.detailButtonBeitraegeAnsparphase.Click += new System.EventHandler(this.detailButtonBeitraegeAnsparphase_Click);
            // 
            // btnDetailHoechstbeitragBasisversorgung
            // 
            this.btnDetailHoechstbeitragBasisversorgung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnDetailHoechstbeitragBasisversorgung.BackColor = System.Drawing.Color.Green;
            this.btnDetailHoechstbeitragBasisversorgung.ForeColor = System.Drawing.Color.Green;
            this.btnDetailHoechstbeitragBasisversorgung.Location = new System.Drawing.Point(518, 54);
            this.btnDetailHoechstbeitragBasisversorgung.Name = "btnDetailHoechstbeitragBasisversorgung";
            this.btnDetailHoechstbeitragBasisversorgung.Size = new System.Drawing.Size(22, 22);
            this.btnDetailHoechstbeitragBasisversorgung.TabIndex = 339;
            this.btnDetailHoechstbeitragBasisversorgung.TabStop = false;
            this.btnDetailHoechstbeitragBasisversorgung.Tag = "detailButton";
            this.btnDetailHoechstbeitragBasisversorgung.Click += new System.EventHandler(this.btnDetailHoechstbeitragBasisversorgung_Click);
            // 
            // neSummeSteuerersparnis
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeSteuerersparnis.Appearance = appearance3;
            this.neSummeSteuerersparnis.AutoSize = false;
            this.neSummeSteuerersparnis.Location = new System.Drawing.Point(546, 329);
            this.neSummeSteuerersparnis.Name = "neSummeSteuerersparnis";
            this.neSummeSteuerersparnis.PromptChar = ' ';
            this.neSummeSteuerersparnis.ReadOnly = true;
            this.neSummeSteuerersparnis.Size = new System.Drawing.Size(121, 22);
            this.neSummeSteuerersparnis.TabIndex = 346;
            this.neSummeSteuerersparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label8
            // 
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(6, 327);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(356, 22);
            this.label8.TabIndex = 345;
            this.label8.Text = "gesamte Steuerersparnis bis Rentenbeginn";
            // 
            // label7
            // 
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(6, 168);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(258, 22);
            this.label7.TabIndex = 341;
            this.label7.Text = "Steuerersparnis der Basisrente";
            // 
            // pieChart3DAusfinanzierung
            // 
            this.pieChart3DAusfinanzierung.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement4.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.pieChart3DAusfinanzierung.Axis.PE = paintElement4;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAusfinanzierung.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.X.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.X2.Labels.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.X2.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Y.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Y2.Labels.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Y2.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Z.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAusfinanzierung.Axis.Z2.Labels.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAusfinanzierung.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DAusfinanzierung.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAusfinanzierung.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAusfinanzierung.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAusfinanzierung.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DAusfinanzierung.Axis.Z2.Visible = false;
            this.pieChart3DAusfinanzierung.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pieChart3DAusfinanzierung.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DAusfinanzierung.Location = new System.Drawing.Point(270, 129);
            this.pieChart3DAusfinanzierung.Name = "pieChart3DAusfinanzierung";
            this.pieChart3DAusfinanzierung.Size = new System.Drawing.Size(397, 200);
            this.pieChart3DAusfinanzierung.TabIndex = 344;
            // 
            // rdbSteuerersparnisRentenbeginn
            // 
            this.rdbSteuerersparnisRentenbeginn.Location = new System.Drawing.Point(9, 221);
            this.rdbSteuerersparnisRentenbeginn.Name = "rdbSteuerersparnisRentenbeginn";
            this.rdbSteuerersparnisRentenbeginn.Size = new System.Drawing.Size(255, 22);
            this.rdbSteuerersparnisRentenbeginn.TabIndex = 343;
            this.rdbSteuerersparnisRentenbeginn.Text = "Summe bis Rentenbeginn";
            this.rdbSteuerersparnisRentenbeginn.CheckedChanged += new System.EventHandler(this.rdbSteuerersparnisRentenbeginn_CheckedChanged);
            // 
            // rdbSteuerersparnisAktJahr
            // 
            this.rdbSteuerersparnisAktJahr.Checked = true;
            this.rdbSteuerersparnisAktJahr.Location = new System.Drawing.Point(9, 193);
            this.rdbSteuerersparnisAktJahr.Name = "rdbSteuerersparnisAktJahr";
            this.rdbSteuerersparnisAktJahr.Size = new System.Drawing.Size(255, 22);
            this.rdbSteuerersparnisAktJahr.TabIndex = 342;
            this.rdbSteuerersparnisAktJahr.TabStop = true;
            this.rdbSteuerersparnisAktJahr.Text = "pro Monat im aktuellen Jahr";
            this.rdbSteuerersparnisAktJahr.CheckedChanged += new System.EventHandler(this.rdbSteuerersparnisJahr_CheckedChanged);
            // 
            // neNettobeitrag
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance4;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.Location = new System.Drawing.Point(546, 106);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new System.Drawing.Size(121, 22);
            this.neNettobeitrag.TabIndex = 338;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
            // 
            // label6
            // 
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(6, 104);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(356, 22);
            this.label6.TabIndex = 337;
            this.label6.Text = "= Nettobeitrag pro Monat";
            // 
            // neSteuerersparnis
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerersparnis.Appearance = appearance5;
            this.neSteuerersparnis.AutoSize = false;
            this.neSteuerersparnis.Location = new System.Drawing.Point(546, 80);
            this.neSteuerersparnis.Name = "neSteuerersparnis";
            this.neSteuerersparnis.PromptChar = ' ';
            this.neSteuerersparnis.ReadOnly = true;
            this.neSteuerersparnis.Size = new System.Drawing.Size(121, 22);
            this.neSteuerersparnis.TabIndex = 340;
            this.neSteuerersparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(6, 78);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(356, 22);
            this.label4.TabIndex = 339;
            this.label4.Text = "abzgl. Steuerersparnis pro Monat";
            // 
            // neBruttobeitrag
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttobeitrag.Appearance = appearance6;
            this.neBruttobeitrag.AutoSize = false;
            this.neBruttobeitrag.Location = new System.Drawing.Point(546, 54);
            this.neBruttobeitrag.Name = "neBruttobeitrag";
            this.neBruttobeitrag.PromptChar = ' ';
            this.neBruttobeitrag.ReadOnly = true;
            this.neBruttobeitrag.Size = new System.Drawing.Size(121, 22);
            this.neBruttobeitrag.TabIndex = 338;
            this.neBruttobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttobeitrag.Validated += new System.EventHandler(this.neBruttobeitrag_Validated);
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(6, 52);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(356, 22);
            this.label3.TabIndex = 337;
            this.label3.Text = "Bruttobeitrag pro Monat";
            // 
            // cbBeitragsvorgabe
            // 
            this.cbBeitragsvorgabe.DisplayMember = "Value";
            this.cbBeitragsvorgabe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabe.Location = new System.Drawing.Point(503, 27);
            this.cbBeitragsvorgabe.Name = "cbBeitragsvorgabe";
            this.cbBeitragsvorgabe.Size = new System.Drawing.Size(164, 21);
            this.cbBeitragsvorgabe.TabIndex = 335;
            this.cbBeitragsvorgabe.ValueMember = "Key";
            this.cbBeitragsvorgabe.ValueChanged += new System.EventHandler(this.cbBeitragsvorgabe_SelectedIndexChanged);
            // 
            // lblBeitragsvorgabe
            // 
            this.lblBeitragsvorgabe.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBeitragsvorgabe.Location = new System.Drawing.Point(6, 25);
            this.lblBeitragsvorgabe.Name = "lblBeitragsvorgabe";
            this.lblBeitragsvorgabe.Size = new System.Drawing.Size(491, 22);
            this.lblBeitragsvorgabe.TabIndex = 335;
            this.lblBeitragsvorgabe.Text = "Beitragsvorgabe";
            // 
            // gbLeistungBasisrente
            // 
            this.gbLeistungBasisrente.Controls.Add(this.btnInfoAusfinanzierung);
            this.gbLeistungBasisrente.Controls.Add(this.btnVerzoegerteAusfinanzierung);
            this.gbLeistungBasisrente.Controls.Add(this.lblVerzoegerterBeginnAusfinanzierung);
            this.gbLeistungBasisrente.Controls.Add(this.neRentenauszahlungRentenbeginn);
            this.gbLeistungBasisrente.Controls.Add(this.lblAusfinanzierungsfaktorNK);
            this.gbLeistungBasisrente.Location = new System.Drawing.Point(14, 459);
            this.gbLeistungBasisrente.Name = "gbLeistungBasisrente";
            this.gbLeistungBasisrente.Size = new System.Drawing.Size(675, 80);
            this.gbLeistungBasisrente.TabIndex = 335;
            this.gbLeistungBasisrente.TabStop = false;
            this.gbLeistungBasisrente.Text = "Leistung der Basisrente";
            // 
            // btnInfoAusfinanzierung
            // 
            this.btnInfoAusfinanzierung.BackColor = System.Drawing.Color.Red;
            this.btnInfoAusfinanzierung.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAusfinanzierung.Location = new System.Drawing.Point(518, 22);
            this.btnInfoAusfinanzierung.Name = "btnInfoAusfinanzierung";
            this.btnInfoAusfinanzierung.Size = new System.Drawing.Size(22, 22);
            this.btnInfoAusfinanzierung.TabIndex = 349;
            this.btnInfoAusfinanzierung.TabStop = false;
            this.btnInfoAusfinanzierung.Tag = "infoButton";
            this.btnInfoAusfinanzierung.Click += new System.EventHandler(this.btnInfoAusfinanzierung_Click);
            // 
            // btnVerzoegerteAusfinanzierung
            // 
            this.btnVerzoegerteAusfinanzierung.BackColor = System.Drawing.Color.Blue;
            this.btnVerzoegerteAusfinanzierung.ForeColor = System.Drawing.Color.Blue;
            this.btnVerzoegerteAusfinanzierung.Location = new System.Drawing.Point(518, 48);
            this.btnVerzoegerteAusfinanzierung.Name = "btnVerzoegerteAusfinanzierung";
            this.btnVerzoegerteAusfinanzierung.Size = new System.Drawing.Size(151, 25);
            this.btnVerzoegerteAusfinanzierung.TabIndex = 348;
            this.btnVerzoegerteAusfinanzierung.TabStop = false;
            this.btnVerzoegerteAusfinanzierung.Tag = "calcButtonBig";
            this.btnVerzoegerteAusfinanzierung.Text = "verzögerter Beginn";
            this.btnVerzoegerteAusfinanzierung.Click += new System.EventHandler(this.btnVerzoegerteAusfinanzierung_Click);
            // 
            // lblVerzoegerterBeginnAusfinanzierung
            // 
            this.lblVerzoegerterBeginnAusfinanzierung.AutoSize = true;
            this.lblVerzoegerterBeginnAusfinanzierung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblVerzoegerterBeginnAusfinanzierung.Location = new System.Drawing.Point(6, 54);
            this.lblVerzoegerterBeginnAusfinanzierung.Name = "lblVerzoegerterBeginnAusfinanzierung";
            this.lblVerzoegerterBeginnAusfinanzierung.Size = new System.Drawing.Size(198, 13);
            this.lblVerzoegerterBeginnAusfinanzierung.TabIndex = 348;
            this.lblVerzoegerterBeginnAusfinanzierung.Text = "verzögerter Beginn der Ausfinanzierung?";
            // 
            // neRentenauszahlungRentenbeginn
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRentenauszahlungRentenbeginn.Appearance = appearance7;
            this.neRentenauszahlungRentenbeginn.AutoSize = false;
            this.neRentenauszahlungRentenbeginn.Location = new System.Drawing.Point(546, 22);
            this.neRentenauszahlungRentenbeginn.Name = "neRentenauszahlungRentenbeginn";
            this.neRentenauszahlungRentenbeginn.PromptChar = ' ';
            this.neRentenauszahlungRentenbeginn.ReadOnly = true;
            this.neRentenauszahlungRentenbeginn.Size = new System.Drawing.Size(121, 22);
            this.neRentenauszahlungRentenbeginn.TabIndex = 347;
            this.neRentenauszahlungRentenbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblAusfinanzierungsfaktorNK
            // 
            this.lblAusfinanzierungsfaktorNK.AutoSize = true;
            this.lblAusfinanzierungsfaktorNK.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblAusfinanzierungsfaktorNK.Location = new System.Drawing.Point(6, 25);
            this.lblAusfinanzierungsfaktorNK.Name = "lblAusfinanzierungsfaktorNK";
            this.lblAusfinanzierungsfaktorNK.Size = new System.Drawing.Size(386, 13);
            this.lblAusfinanzierungsfaktorNK.TabIndex = 347;
            this.lblAusfinanzierungsfaktorNK.Text = "Rente pro Monat zu Rentenbeginn (Ausfinanzierung der Nebenkosten zu 100 %)";
            // 
            // Ausfinanzierung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.gbLeistungBasisrente);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.gbAusfinanzierungMitBasisrente);
            this.Name = "Ausfinanzierung";
            this.Size = new System.Drawing.Size(692, 546);
            this.gbAusfinanzierungMitBasisrente.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigerSparbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBedarfNebenkostenRentenbeginn)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerersparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAusfinanzierung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).EndInit();
            this.gbLeistungBasisrente.ResumeLayout(false);
            this.gbLeistungBasisrente.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenauszahlungRentenbeginn)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
