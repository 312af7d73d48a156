namespace Tool_UI.RALNODOR.CustomControls
{
    partial class UCLebenseinkommen
    {
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlRenteneintrittsalter;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        private Infragistics.Win.Misc.UltraPanel pnlGehaltssteigerung;
        private Infragistics.Win.Misc.UltraPanel pnlLebensarbeitseinkommen;
        private Infragistics.Win.Misc.UltraPanel pnlNettolebenseinkommen;
        private Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DLebenseinkommen cylinderColumnChart3DLebenseinkommen1;
        private Infragistics.Win.Misc.UltraLabel lblJahresBRutto;
        private Common_UI.Components.Input.PercentageInput neGehaltssteigerung;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neLebensarbeitseinkommen;
        private Infragistics.Win.Misc.UltraLabel lblLebensArbeitseinkommen;
        private Common_UI.Components.Input.CurrencyInput neNettoLebensArbeitseinkommen;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.FontScalingAxisLabelLayoutBehavior fontScalingAxisLabelLayoutBehavior1 = new Infragistics.UltraChart.Resources.Appearance.FontScalingAxisLabelLayoutBehavior();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlRenteneintrittsalter = new Infragistics.Win.Misc.UltraPanel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJahresBRutto = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGehaltssteigerung = new Infragistics.Win.Misc.UltraPanel();
            this.neGehaltssteigerung = new Common_UI.Components.Input.PercentageInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLebensarbeitseinkommen = new Infragistics.Win.Misc.UltraPanel();
            this.neLebensarbeitseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.lblLebensArbeitseinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.pnlNettolebenseinkommen = new Infragistics.Win.Misc.UltraPanel();
            this.neNettoLebensArbeitseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cylinderColumnChart3DLebenseinkommen1 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DLebenseinkommen();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlRenteneintrittsalter.ClientArea.SuspendLayout();
            this.pnlRenteneintrittsalter.SuspendLayout();
            this.pnlGehaltssteigerung.ClientArea.SuspendLayout();
            this.pnlGehaltssteigerung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).BeginInit();
            this.pnlLebensarbeitseinkommen.ClientArea.SuspendLayout();
            this.pnlLebensarbeitseinkommen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neLebensarbeitseinkommen)).BeginInit();
            this.pnlNettolebenseinkommen.ClientArea.SuspendLayout();
            this.pnlNettolebenseinkommen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoLebensArbeitseinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DLebenseinkommen1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRenteneintrittsalter);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGehaltssteigerung);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlLebensarbeitseinkommen);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettolebenseinkommen);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(383, 115);
            this.flowLayoutPanel1.TabIndex = 1;
            // 
            // pnlRenteneintrittsalter
            // 
            this.pnlRenteneintrittsalter.ClientArea.Controls.Add(this.cbRentenbeginn);
            this.pnlRenteneintrittsalter.ClientArea.Controls.Add(this.lblJahresBRutto);
            this.pnlRenteneintrittsalter.Location = new System.Drawing.Point(1, 4);
            this.pnlRenteneintrittsalter.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
            this.pnlRenteneintrittsalter.Name = "pnlRenteneintrittsalter";
            this.pnlRenteneintrittsalter.Size = new System.Drawing.Size(381, 23);
            this.pnlRenteneintrittsalter.TabIndex = 0;
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentenbeginn.Location = new System.Drawing.Point(259, 0);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(115, 23);
            this.cbRentenbeginn.TabIndex = 286;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // lblJahresBRutto
            // 
            this.lblJahresBRutto.Location = new System.Drawing.Point(0, 0);
            this.lblJahresBRutto.Name = "lblJahresBRutto";
            this.lblJahresBRutto.Size = new System.Drawing.Size(244, 23);
            this.lblJahresBRutto.TabIndex = 285;
            this.lblJahresBRutto.Text = "voraussichtlicher Ruhestandsbeginn";
            // 
            // pnlGehaltssteigerung
            // 
            this.pnlGehaltssteigerung.ClientArea.Controls.Add(this.neGehaltssteigerung);
            this.pnlGehaltssteigerung.ClientArea.Controls.Add(this.label1);
            this.pnlGehaltssteigerung.Location = new System.Drawing.Point(1, 31);
            this.pnlGehaltssteigerung.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
            this.pnlGehaltssteigerung.Name = "pnlGehaltssteigerung";
            this.pnlGehaltssteigerung.Size = new System.Drawing.Size(381, 22);
            this.pnlGehaltssteigerung.TabIndex = 1;
            // 
            // neGehaltssteigerung
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGehaltssteigerung.Appearance = appearance1;
            this.neGehaltssteigerung.AutoSize = false;
            this.neGehaltssteigerung.DataFilter = percentageDataFilter1;
            this.neGehaltssteigerung.Location = new System.Drawing.Point(259, 0);
            this.neGehaltssteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.neGehaltssteigerung.MaskInput = "nnn.nn\\%";
            this.neGehaltssteigerung.MaxValue = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.neGehaltssteigerung.Name = "neGehaltssteigerung";
            this.neGehaltssteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGehaltssteigerung.PromptChar = ' ';
            this.neGehaltssteigerung.Size = new System.Drawing.Size(115, 22);
            this.neGehaltssteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neGehaltssteigerung.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neGehaltssteigerung.TabIndex = 286;
            this.neGehaltssteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGehaltssteigerung.ValueChanged += new System.EventHandler(this.neGehaltssteigerung_Validated);
            this.neGehaltssteigerung.Validated += new System.EventHandler(this.neGehaltssteigerung_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(244, 22);
            this.label1.TabIndex = 285;
            this.label1.Text = "Gehaltssteigerung pro Jahr ";
            // 
            // pnlLebensarbeitseinkommen
            // 
            this.pnlLebensarbeitseinkommen.ClientArea.Controls.Add(this.neLebensarbeitseinkommen);
            this.pnlLebensarbeitseinkommen.ClientArea.Controls.Add(this.lblLebensArbeitseinkommen);
            this.pnlLebensarbeitseinkommen.Location = new System.Drawing.Point(1, 57);
            this.pnlLebensarbeitseinkommen.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
            this.pnlLebensarbeitseinkommen.Name = "pnlLebensarbeitseinkommen";
            this.pnlLebensarbeitseinkommen.Size = new System.Drawing.Size(381, 22);
            this.pnlLebensarbeitseinkommen.TabIndex = 288;
            // 
            // neLebensarbeitseinkommen
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neLebensarbeitseinkommen.Appearance = appearance2;
            this.neLebensarbeitseinkommen.AutoSize = false;
            this.neLebensarbeitseinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neLebensarbeitseinkommen.Location = new System.Drawing.Point(259, 0);
            this.neLebensarbeitseinkommen.Name = "neLebensarbeitseinkommen";
            this.neLebensarbeitseinkommen.PromptChar = ' ';
            this.neLebensarbeitseinkommen.ReadOnly = true;
            this.neLebensarbeitseinkommen.Size = new System.Drawing.Size(115, 22);
            this.neLebensarbeitseinkommen.TabIndex = 286;
            this.neLebensarbeitseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neLebensarbeitseinkommen.TabStop = false;
            // 
            // lblLebensArbeitseinkommen
            // 
            this.lblLebensArbeitseinkommen.Location = new System.Drawing.Point(0, 0);
            this.lblLebensArbeitseinkommen.Name = "lblLebensArbeitseinkommen";
            this.lblLebensArbeitseinkommen.Size = new System.Drawing.Size(244, 22);
            this.lblLebensArbeitseinkommen.TabIndex = 285;
            this.lblLebensArbeitseinkommen.Text = "{0} bis Ruhestandsbeginn";
            // 
            // pnlNettolebenseinkommen
            // 
            this.pnlNettolebenseinkommen.ClientArea.Controls.Add(this.neNettoLebensArbeitseinkommen);
            this.pnlNettolebenseinkommen.ClientArea.Controls.Add(this.label3);
            this.pnlNettolebenseinkommen.Location = new System.Drawing.Point(1, 83);
            this.pnlNettolebenseinkommen.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
            this.pnlNettolebenseinkommen.Name = "pnlNettolebenseinkommen";
            this.pnlNettolebenseinkommen.Size = new System.Drawing.Size(381, 22);
            this.pnlNettolebenseinkommen.TabIndex = 297;
            // 
            // neNettoLebensArbeitseinkommen
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoLebensArbeitseinkommen.Appearance = appearance3;
            this.neNettoLebensArbeitseinkommen.AutoSize = false;
            this.neNettoLebensArbeitseinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoLebensArbeitseinkommen.Location = new System.Drawing.Point(259, 0);
            this.neNettoLebensArbeitseinkommen.Name = "neNettoLebensArbeitseinkommen";
            this.neNettoLebensArbeitseinkommen.PromptChar = ' ';
            this.neNettoLebensArbeitseinkommen.ReadOnly = true;
            this.neNettoLebensArbeitseinkommen.Size = new System.Drawing.Size(115, 22);
            this.neNettoLebensArbeitseinkommen.TabIndex = 286;
            this.neNettoLebensArbeitseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoLebensArbeitseinkommen.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(255, 22);
            this.label3.TabIndex = 285;
            this.label3.Text = "Lebensnettogehalt bis Ruhestandsbeginn ";
            // 
            // cylinderColumnChart3DLebenseinkommen1
            // 
            this.cylinderColumnChart3DLebenseinkommen1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.PE = paintElement1;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.X2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.UseCollection;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.Layout.BehaviorCollection.AddRange(new Infragistics.UltraChart.Resources.Appearance.AxisLabelLayoutBehavior[] {
            fontScalingAxisLabelLayoutBehavior1});
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommen1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DLebenseinkommen1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DLebenseinkommen1.Location = new System.Drawing.Point(3, 121);
            this.cylinderColumnChart3DLebenseinkommen1.Name = "cylinderColumnChart3DLebenseinkommen1";
            this.cylinderColumnChart3DLebenseinkommen1.Size = new System.Drawing.Size(375, 308);
            this.cylinderColumnChart3DLebenseinkommen1.TabIndex = 2;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // UCLebenseinkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.cylinderColumnChart3DLebenseinkommen1);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "UCLebenseinkommen";
            this.Size = new System.Drawing.Size(386, 434);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlRenteneintrittsalter.ClientArea.ResumeLayout(false);
            this.pnlRenteneintrittsalter.ResumeLayout(false);
            this.pnlGehaltssteigerung.ClientArea.ResumeLayout(false);
            this.pnlGehaltssteigerung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).EndInit();
            this.pnlLebensarbeitseinkommen.ClientArea.ResumeLayout(false);
            this.pnlLebensarbeitseinkommen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neLebensarbeitseinkommen)).EndInit();
            this.pnlNettolebenseinkommen.ClientArea.ResumeLayout(false);
            this.pnlNettolebenseinkommen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoLebensArbeitseinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DLebenseinkommen1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
