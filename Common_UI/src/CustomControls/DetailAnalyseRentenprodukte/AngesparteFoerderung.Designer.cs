namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class AngesparteFoerderung
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			this.neSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
			this.neNettoBeitraege = new Common_UI.Components.Input.CurrencyInput();
			this.neAngespartesKapital = new Common_UI.Components.Input.CurrencyInput();
			this.lblFoerderung = new Infragistics.Win.Misc.UltraLabel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.analyseChart = new Steema.TeeChart.TChart();
			this.flowPanelNumericEdits = new Infragistics.Win.Misc.UltraPanel();
			this.neArbeitgeberfoerderung = new Common_UI.Components.Input.CurrencyInput();
			this.neSonstigeFoerderung = new Common_UI.Components.Input.CurrencyInput();
			this.neGesamtFoerderquote = new Common_UI.Components.Input.PercentageInput();
			this.flowPanelLabels = new Infragistics.Win.Misc.UltraPanel();
			this.lblArbeitgeberfoerderung = new Infragistics.Win.Misc.UltraLabel();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlInteressentEhepartner = new Infragistics.Win.Misc.UltraPanel();
			this.rdbGesamt = new System.Windows.Forms.RadioButton();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbEhepartner = new System.Windows.Forms.RadioButton();
			this.rdbInteressent = new System.Windows.Forms.RadioButton();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitraege)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital)).BeginInit();
			this.flowPanelNumericEdits.ClientArea.SuspendLayout();
			this.flowPanelNumericEdits.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberfoerderung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSonstigeFoerderung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neGesamtFoerderquote)).BeginInit();
			this.flowPanelLabels.ClientArea.SuspendLayout();
			this.flowPanelLabels.SuspendLayout();
			this.pnlInteressentEhepartner.ClientArea.SuspendLayout();
			this.pnlInteressentEhepartner.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
			this.SuspendLayout();
			// 
			// neSteuerErsparnis
			// 
			appearance26.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance26.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance26.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neSteuerErsparnis.Appearance = appearance26;
			this.neSteuerErsparnis.AutoSize = false;
			this.neSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neSteuerErsparnis.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neSteuerErsparnis.Location = new System.Drawing.Point(0, 82);
			this.neSteuerErsparnis.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.neSteuerErsparnis.MaskInput = "{currency:-9.2}";
			this.neSteuerErsparnis.Name = "neSteuerErsparnis";
			this.neSteuerErsparnis.PromptChar = ' ';
			this.neSteuerErsparnis.ReadOnly = true;
			this.neSteuerErsparnis.Size = new System.Drawing.Size(118, 22);
			this.neSteuerErsparnis.TabIndex = 24;
			this.neSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSteuerErsparnis.TabStop = false;
			// 
			// neNettoBeitraege
			// 
			appearance33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance33.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neNettoBeitraege.Appearance = appearance33;
			this.neNettoBeitraege.AutoSize = false;
			this.neNettoBeitraege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neNettoBeitraege.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neNettoBeitraege.Location = new System.Drawing.Point(0, 4);
			this.neNettoBeitraege.Margin = new System.Windows.Forms.Padding(0);
			this.neNettoBeitraege.MaskInput = "{currency:-9.2}";
			this.neNettoBeitraege.Name = "neNettoBeitraege";
			this.neNettoBeitraege.PromptChar = ' ';
			this.neNettoBeitraege.ReadOnly = true;
			this.neNettoBeitraege.Size = new System.Drawing.Size(118, 22);
			this.neNettoBeitraege.TabIndex = 20;
			this.neNettoBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neNettoBeitraege.TabStop = false;
			// 
			// neAngespartesKapital
			// 
			appearance29.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance29.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neAngespartesKapital.Appearance = appearance29;
			this.neAngespartesKapital.AutoSize = false;
			this.neAngespartesKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neAngespartesKapital.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neAngespartesKapital.Location = new System.Drawing.Point(314, 10);
			this.neAngespartesKapital.Name = "neAngespartesKapital";
			this.neAngespartesKapital.PromptChar = ' ';
			this.neAngespartesKapital.ReadOnly = true;
			this.neAngespartesKapital.Size = new System.Drawing.Size(122, 22);
			this.neAngespartesKapital.TabIndex = 17;
			this.neAngespartesKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAngespartesKapital.TabStop = false;
			// 
			// lblFoerderung
			// 
			this.lblFoerderung.Location = new System.Drawing.Point(0, 56);
			this.lblFoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.lblFoerderung.Name = "lblFoerderung";
			this.lblFoerderung.Size = new System.Drawing.Size(178, 22);
			this.lblFoerderung.TabIndex = 27;
			this.lblFoerderung.Text = "Sozialabgabenersparnis";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(0, 82);
			this.label5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(178, 22);
			this.label5.TabIndex = 23;
			this.label5.Text = "Steuerersparnis";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(0, 4);
			this.label3.Margin = new System.Windows.Forms.Padding(0);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(178, 22);
			this.label3.TabIndex = 19;
			this.label3.Text = "Nettobeiträge ";
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(10, 34);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(331, 30);
			this.label2.TabIndex = 18;
			this.label2.Text = "Die Bruttobeiträge setzen sich zusammen aus";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(10, 10);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(274, 22);
			this.label1.TabIndex = 16;
			this.label1.Text = "Bruttobeiträge";
			// 
			// analyseChart
			// 
			this.analyseChart.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.analyseChart.Aspect.Chart3DPercent = 35;
			this.analyseChart.Aspect.ClipPoints = false;
			this.analyseChart.Aspect.Elevation = 315;
			this.analyseChart.Aspect.ElevationFloat = 315;
			this.analyseChart.Aspect.Orthogonal = false;
			this.analyseChart.Aspect.Perspective = 0;
			this.analyseChart.Aspect.Rotation = 360;
			this.analyseChart.Aspect.RotationFloat = 360;
			this.analyseChart.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
			this.analyseChart.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;
			this.analyseChart.Aspect.Zoom = 95;
			this.analyseChart.Axes.Bottom.Automatic = true;
			this.analyseChart.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.Bottom.Grid.ZPosition = 0;
			this.analyseChart.Axes.Bottom.Labels.Font.Size = 9;
			this.analyseChart.Axes.Bottom.Labels.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Bottom.Title.Font.Size = 9;
			this.analyseChart.Axes.Bottom.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Bottom.Visible = false;
			this.analyseChart.Axes.Depth.Automatic = true;
			this.analyseChart.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.Depth.Grid.ZPosition = 0;
			this.analyseChart.Axes.Depth.Labels.Font.Size = 9;
			this.analyseChart.Axes.Depth.Labels.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Depth.Title.Font.Size = 9;
			this.analyseChart.Axes.Depth.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.DepthTop.Automatic = true;
			this.analyseChart.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.DepthTop.Grid.ZPosition = 0;
			this.analyseChart.Axes.DepthTop.Labels.Font.Size = 9;
			this.analyseChart.Axes.DepthTop.Labels.Font.SizeFloat = 9F;
			this.analyseChart.Axes.DepthTop.Title.Font.Size = 9;
			this.analyseChart.Axes.DepthTop.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Left.Automatic = true;
			this.analyseChart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.Left.Grid.ZPosition = 0;
			this.analyseChart.Axes.Left.Labels.Font.Size = 12;
			this.analyseChart.Axes.Left.Labels.Font.SizeFloat = 12F;
			this.analyseChart.Axes.Left.Title.Font.Size = 9;
			this.analyseChart.Axes.Left.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Left.Visible = false;
			this.analyseChart.Axes.Right.Automatic = true;
			this.analyseChart.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.Right.Grid.ZPosition = 0;
			this.analyseChart.Axes.Right.Labels.Font.Size = 9;
			this.analyseChart.Axes.Right.Labels.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Right.Title.Font.Size = 9;
			this.analyseChart.Axes.Right.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Right.Visible = false;
			this.analyseChart.Axes.Top.Automatic = true;
			this.analyseChart.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.analyseChart.Axes.Top.Grid.ZPosition = 0;
			this.analyseChart.Axes.Top.Labels.Font.Size = 9;
			this.analyseChart.Axes.Top.Labels.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Top.Title.Font.Size = 9;
			this.analyseChart.Axes.Top.Title.Font.SizeFloat = 9F;
			this.analyseChart.Axes.Top.Visible = false;
			this.analyseChart.BackColor = System.Drawing.Color.Transparent;
			this.analyseChart.Cursor = System.Windows.Forms.Cursors.Default;
			this.analyseChart.Header.Font.Size = 9;
			this.analyseChart.Header.Font.SizeFloat = 9F;
			this.analyseChart.Header.Lines = new string[] {
        "Angespartes Kapital",
        ""};
			this.analyseChart.Header.Visible = false;
			this.analyseChart.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
			this.analyseChart.Legend.Font.Size = 9;
			this.analyseChart.Legend.Font.SizeFloat = 9F;
			this.analyseChart.Legend.Shadow.Visible = true;
			this.analyseChart.Legend.TextStyle = Steema.TeeChart.LegendTextStyles.Plain;
			this.analyseChart.Legend.Title.Font.Bold = true;
			this.analyseChart.Legend.Title.Font.Size = 9;
			this.analyseChart.Legend.Title.Font.SizeFloat = 9F;
			this.analyseChart.Legend.Title.Pen.Visible = false;
			this.analyseChart.Location = new System.Drawing.Point(327, 25);
			this.analyseChart.Name = "analyseChart";
			this.analyseChart.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
			this.analyseChart.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.analyseChart.Size = new System.Drawing.Size(1118, 492);
			this.analyseChart.TabIndex = 31;
			this.analyseChart.TabStop = false;
			this.analyseChart.Walls.Back.AutoHide = false;
			this.analyseChart.Walls.Bottom.AutoHide = false;
			this.analyseChart.Walls.Left.AutoHide = false;
			this.analyseChart.Walls.Right.AutoHide = false;
			// 
			// flowPanelNumericEdits
			// 
			this.flowPanelNumericEdits.ClientArea.Controls.Add(this.neNettoBeitraege);
			this.flowPanelNumericEdits.ClientArea.Controls.Add(this.neArbeitgeberfoerderung);
			this.flowPanelNumericEdits.ClientArea.Controls.Add(this.neSonstigeFoerderung);
			this.flowPanelNumericEdits.ClientArea.Controls.Add(this.neSteuerErsparnis);
			this.flowPanelNumericEdits.ClientArea.Controls.Add(this.neGesamtFoerderquote);
			this.flowPanelNumericEdits.Location = new System.Drawing.Point(191, 72);
			this.flowPanelNumericEdits.Name = "flowPanelNumericEdits";
			this.flowPanelNumericEdits.Size = new System.Drawing.Size(121, 137);
			this.flowPanelNumericEdits.TabIndex = 32;
			// 
			// neArbeitgeberfoerderung
			// 
			appearance49.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance49.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance49.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neArbeitgeberfoerderung.Appearance = appearance49;
			this.neArbeitgeberfoerderung.AutoSize = false;
			this.neArbeitgeberfoerderung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neArbeitgeberfoerderung.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neArbeitgeberfoerderung.Location = new System.Drawing.Point(0, 30);
			this.neArbeitgeberfoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.neArbeitgeberfoerderung.MaskInput = "{currency:-9.2}";
			this.neArbeitgeberfoerderung.Name = "neArbeitgeberfoerderung";
			this.neArbeitgeberfoerderung.PromptChar = ' ';
			this.neArbeitgeberfoerderung.ReadOnly = true;
			this.neArbeitgeberfoerderung.Size = new System.Drawing.Size(118, 22);
			this.neArbeitgeberfoerderung.TabIndex = 30;
			this.neArbeitgeberfoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neArbeitgeberfoerderung.TabStop = false;
			// 
			// neSonstigeFoerderung
			// 
			appearance51.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance51.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neSonstigeFoerderung.Appearance = appearance51;
			this.neSonstigeFoerderung.AutoSize = false;
			this.neSonstigeFoerderung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neSonstigeFoerderung.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neSonstigeFoerderung.Location = new System.Drawing.Point(0, 56);
			this.neSonstigeFoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.neSonstigeFoerderung.MaskInput = "{currency:-9.2}";
			this.neSonstigeFoerderung.Name = "neSonstigeFoerderung";
			this.neSonstigeFoerderung.PromptChar = ' ';
			this.neSonstigeFoerderung.ReadOnly = true;
			this.neSonstigeFoerderung.Size = new System.Drawing.Size(118, 22);
			this.neSonstigeFoerderung.TabIndex = 29;
			this.neSonstigeFoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSonstigeFoerderung.TabStop = false;
			// 
			// neGesamtFoerderquote
			// 
			appearance47.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance47.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neGesamtFoerderquote.Appearance = appearance47;
			this.neGesamtFoerderquote.AutoSize = false;
			this.neGesamtFoerderquote.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neGesamtFoerderquote.DataFilter = percentageDataFilter1;
			this.neGesamtFoerderquote.Font = new System.Drawing.Font("Arial", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neGesamtFoerderquote.Location = new System.Drawing.Point(0, 108);
			this.neGesamtFoerderquote.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.neGesamtFoerderquote.MaskInput = "-nnn.nn\\%";
			this.neGesamtFoerderquote.Name = "neGesamtFoerderquote";
			this.neGesamtFoerderquote.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
			this.neGesamtFoerderquote.PromptChar = ' ';
			this.neGesamtFoerderquote.ReadOnly = true;
			this.neGesamtFoerderquote.Size = new System.Drawing.Size(118, 22);
			this.neGesamtFoerderquote.TabIndex = 31;
			this.neGesamtFoerderquote.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neGesamtFoerderquote.TabStop = false;
			// 
			// flowPanelLabels
			// 
			this.flowPanelLabels.ClientArea.Controls.Add(this.label3);
			this.flowPanelLabels.ClientArea.Controls.Add(this.lblArbeitgeberfoerderung);
			this.flowPanelLabels.ClientArea.Controls.Add(this.lblFoerderung);
			this.flowPanelLabels.ClientArea.Controls.Add(this.label5);
			this.flowPanelLabels.ClientArea.Controls.Add(this.label6);
			this.flowPanelLabels.Location = new System.Drawing.Point(10, 72);
			this.flowPanelLabels.Name = "flowPanelLabels";
			this.flowPanelLabels.Size = new System.Drawing.Size(181, 137);
			this.flowPanelLabels.TabIndex = 33;
			// 
			// lblArbeitgeberfoerderung
			// 
			this.lblArbeitgeberfoerderung.Location = new System.Drawing.Point(0, 30);
			this.lblArbeitgeberfoerderung.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.lblArbeitgeberfoerderung.Name = "lblArbeitgeberfoerderung";
			this.lblArbeitgeberfoerderung.Size = new System.Drawing.Size(178, 22);
			this.lblArbeitgeberfoerderung.TabIndex = 30;
			this.lblArbeitgeberfoerderung.Text = "Arbeitgeberförderung";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(0, 108);
			this.label6.Margin = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(178, 22);
			this.label6.TabIndex = 31;
			this.label6.Text = "Gesamtförderquote";
			// 
			// pnlInteressentEhepartner
			// 
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbGesamt);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.label4);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbEhepartner);
			this.pnlInteressentEhepartner.ClientArea.Controls.Add(this.rdbInteressent);
			this.pnlInteressentEhepartner.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlInteressentEhepartner.Location = new System.Drawing.Point(0, 0);
			this.pnlInteressentEhepartner.Name = "pnlInteressentEhepartner";
			this.pnlInteressentEhepartner.Size = new System.Drawing.Size(822, 24);
			this.pnlInteressentEhepartner.TabIndex = 35;
			// 
			// rdbGesamt
			// 
			this.rdbGesamt.AutoSize = true;
			this.rdbGesamt.BackColor = System.Drawing.Color.Transparent;
			this.rdbGesamt.Location = new System.Drawing.Point(331, 4);
			this.rdbGesamt.Name = "rdbGesamt";
			this.rdbGesamt.Size = new System.Drawing.Size(68, 19);
			this.rdbGesamt.TabIndex = 6;
			this.rdbGesamt.Tag = "transparent";
			this.rdbGesamt.Text = "Gesamt";
			this.rdbGesamt.UseVisualStyleBackColor = false;
			this.rdbGesamt.CheckedChanged += new System.EventHandler(this.rdbGesamt_CheckedChanged);
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(10, 4);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(106, 19);
			this.label4.TabIndex = 3;
			this.label4.Tag = "transparent";
			this.label4.Text = "Anzeige der Werte";
			// 
			// rdbEhepartner
			// 
			this.rdbEhepartner.AutoSize = true;
			this.rdbEhepartner.BackColor = System.Drawing.Color.Transparent;
			this.rdbEhepartner.Location = new System.Drawing.Point(240, 4);
			this.rdbEhepartner.Name = "rdbEhepartner";
			this.rdbEhepartner.Size = new System.Drawing.Size(65, 19);
			this.rdbEhepartner.TabIndex = 5;
			this.rdbEhepartner.Tag = "transparent";
			this.rdbEhepartner.Text = "Partner";
			this.rdbEhepartner.UseVisualStyleBackColor = false;
			this.rdbEhepartner.CheckedChanged += new System.EventHandler(this.rdbEhepartner_CheckedChanged);
			// 
			// rdbInteressent
			// 
			this.rdbInteressent.AutoSize = true;
			this.rdbInteressent.BackColor = System.Drawing.Color.Transparent;
			this.rdbInteressent.Checked = true;
			this.rdbInteressent.Location = new System.Drawing.Point(142, 4);
			this.rdbInteressent.Name = "rdbInteressent";
			this.rdbInteressent.Size = new System.Drawing.Size(85, 19);
			this.rdbInteressent.TabIndex = 4;
			this.rdbInteressent.TabStop = true;
			this.rdbInteressent.Tag = "transparent";
			this.rdbInteressent.Text = "Interessent";
			this.rdbInteressent.UseVisualStyleBackColor = false;
			this.rdbInteressent.CheckedChanged += new System.EventHandler(this.rdbInteressent_CheckedChanged);
			// 
			// panel1
			// 
			this.panel1.ClientArea.Controls.Add(this.label1);
			this.panel1.ClientArea.Controls.Add(this.neAngespartesKapital);
			this.panel1.ClientArea.Controls.Add(this.analyseChart);
			this.panel1.ClientArea.Controls.Add(this.label2);
			this.panel1.ClientArea.Controls.Add(this.flowPanelNumericEdits);
			this.panel1.ClientArea.Controls.Add(this.flowPanelLabels);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 24);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(822, 310);
			this.panel1.TabIndex = 36;
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowPanelNumericEdits.ClientArea;
			this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
			this.ultraFlowLayoutManager1.HorizontalGap = 0;
			this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
			this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
			this.ultraFlowLayoutManager1.VerticalGap = 4;
			this.ultraFlowLayoutManager1.WrapItems = false;
			// 
			// ultraFlowLayoutManager2
			// 
			this.ultraFlowLayoutManager2.ContainerControl = this.flowPanelLabels.ClientArea;
			this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
			this.ultraFlowLayoutManager2.HorizontalGap = 0;
			this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
			this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
			this.ultraFlowLayoutManager2.VerticalGap = 4;
			this.ultraFlowLayoutManager2.WrapItems = false;
			// 
			// AngesparteFoerderung
			// 
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.pnlInteressentEhepartner);
			this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Name = "AngesparteFoerderung";
			this.Size = new System.Drawing.Size(822, 334);
			((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettoBeitraege)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital)).EndInit();
			this.flowPanelNumericEdits.ClientArea.ResumeLayout(false);
			this.flowPanelNumericEdits.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberfoerderung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neSonstigeFoerderung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neGesamtFoerderquote)).EndInit();
			this.flowPanelLabels.ClientArea.ResumeLayout(false);
			this.flowPanelLabels.ResumeLayout(false);
			this.pnlInteressentEhepartner.ClientArea.ResumeLayout(false);
			this.pnlInteressentEhepartner.ClientArea.PerformLayout();
			this.pnlInteressentEhepartner.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
			this.ResumeLayout(false);

        }

        #endregion

        protected Steema.TeeChart.TChart analyseChart;
        protected Common_UI.Components.Input.CurrencyInput neSteuerErsparnis;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitraege;
        protected Common_UI.Components.Input.CurrencyInput neAngespartesKapital;
        protected Infragistics.Win.Misc.UltraLabel lblFoerderung;
        protected Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.Misc.UltraLabel label3;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Common_UI.Components.Input.CurrencyInput neSonstigeFoerderung;
        protected Infragistics.Win.Misc.UltraPanel flowPanelLabels;
        private Infragistics.Win.Misc.UltraLabel lblArbeitgeberfoerderung;
        protected Common_UI.Components.Input.CurrencyInput neArbeitgeberfoerderung;
        private Infragistics.Win.Misc.UltraPanel pnlInteressentEhepartner;
        private System.Windows.Forms.RadioButton rdbGesamt;
        private Infragistics.Win.Misc.UltraLabel label4;
        private System.Windows.Forms.RadioButton rdbEhepartner;
        private System.Windows.Forms.RadioButton rdbInteressent;
        protected Infragistics.Win.Misc.UltraLabel label6;
        public Infragistics.Win.Misc.UltraPanel flowPanelNumericEdits;
        public Infragistics.Win.Misc.UltraPanel panel1;
        public Common_UI.Components.Input.PercentageInput neGesamtFoerderquote;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
    }
}
