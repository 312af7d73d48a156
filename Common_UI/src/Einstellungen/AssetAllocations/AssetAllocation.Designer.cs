using System;
using System.Diagnostics;

namespace Common_UI.Einstellungen.AssetAllocations {
	[System.Diagnostics.DebuggerNonUserCode()]
	public partial class AssetAllocation  {
        public AssetAllocation()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
        }

		//UserControl overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null){components.Dispose();}
            base.Dispose(disposing);
        }
        internal Common_UI.Components.Input.PercentageInput V4;
        internal Common_UI.Components.Input.PercentageInput A5;
        internal Infragistics.Win.Misc.UltraLabel Label40;
        internal Common_UI.Components.Input.PercentageInput A4;
        internal Common_UI.Components.Input.PercentageInput O3;
        internal Common_UI.Components.Input.PercentageInput V3;
        internal Infragistics.Win.Misc.UltraLabel Label38;
        internal Common_UI.Components.Input.PercentageInput A3;
        internal Common_UI.Components.Input.PercentageInput O2;
        internal Infragistics.Win.Misc.UltraLabel Label36;
        internal Infragistics.Win.Misc.UltraLabel Label35;
        internal Common_UI.Components.Input.PercentageInput V2;
        internal Infragistics.Win.Misc.UltraLabel Label19;
        internal Common_UI.Components.Input.PercentageInput A1;
        internal Common_UI.Components.Input.PercentageInput A2;
        internal Common_UI.Components.Input.PercentageInput V1;
        internal Common_UI.Components.Input.PercentageInput O1;
        internal Common_UI.Components.Input.PercentageInput R5;
        internal Common_UI.Components.Input.PercentageInput O5;
        internal Infragistics.Win.Misc.UltraLabel Label50;
        internal Infragistics.Win.Misc.UltraLabel Label52;
        internal Common_UI.Components.Input.PercentageInput R4;
        internal Infragistics.Win.Misc.UltraLabel Label41;
        internal Common_UI.Components.Input.PercentageInput R3;
        internal Common_UI.Components.Input.PercentageInput R2;
        internal Infragistics.Win.Misc.UltraLabel Label39;
        internal Infragistics.Win.Misc.UltraLabel Label48;
        internal Common_UI.Components.Input.PercentageInput R1;
        internal Common_UI.Components.Input.PercentageInput V5;
        internal Infragistics.Win.Misc.UltraLabel Label44;
        internal Infragistics.Win.Misc.UltraLabel Label43;
        internal Common_UI.Components.Input.PercentageInput O4;
        private System.Windows.Forms.RadioButton rdbKurzfristig;
        private System.Windows.Forms.RadioButton rdbMittelfristig;
        private System.Windows.Forms.RadioButton rdbLangfristig;
        private System.Windows.Forms.RadioButton rdbSehrLangfristig;
        private Infragistics.Win.Misc.UltraLabel label1;

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance Appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance Appearance14 = new Infragistics.Win.Appearance();
            this.V4 = new Common_UI.Components.Input.PercentageInput();
            this.A5 = new Common_UI.Components.Input.PercentageInput();
            this.Label40 = new Infragistics.Win.Misc.UltraLabel();
            this.A4 = new Common_UI.Components.Input.PercentageInput();
            this.O3 = new Common_UI.Components.Input.PercentageInput();
            this.V3 = new Common_UI.Components.Input.PercentageInput();
            this.Label38 = new Infragistics.Win.Misc.UltraLabel();
            this.A3 = new Common_UI.Components.Input.PercentageInput();
            this.O2 = new Common_UI.Components.Input.PercentageInput();
            this.Label36 = new Infragistics.Win.Misc.UltraLabel();
            this.Label35 = new Infragistics.Win.Misc.UltraLabel();
            this.V2 = new Common_UI.Components.Input.PercentageInput();
            this.Label19 = new Infragistics.Win.Misc.UltraLabel();
            this.A1 = new Common_UI.Components.Input.PercentageInput();
            this.A2 = new Common_UI.Components.Input.PercentageInput();
            this.V1 = new Common_UI.Components.Input.PercentageInput();
            this.O1 = new Common_UI.Components.Input.PercentageInput();
            this.R5 = new Common_UI.Components.Input.PercentageInput();
            this.O5 = new Common_UI.Components.Input.PercentageInput();
            this.Label50 = new Infragistics.Win.Misc.UltraLabel();
            this.Label52 = new Infragistics.Win.Misc.UltraLabel();
            this.R4 = new Common_UI.Components.Input.PercentageInput();
            this.Label41 = new Infragistics.Win.Misc.UltraLabel();
            this.R3 = new Common_UI.Components.Input.PercentageInput();
            this.R2 = new Common_UI.Components.Input.PercentageInput();
            this.Label39 = new Infragistics.Win.Misc.UltraLabel();
            this.Label48 = new Infragistics.Win.Misc.UltraLabel();
            this.R1 = new Common_UI.Components.Input.PercentageInput();
            this.V5 = new Common_UI.Components.Input.PercentageInput();
            this.Label44 = new Infragistics.Win.Misc.UltraLabel();
            this.Label43 = new Infragistics.Win.Misc.UltraLabel();
            this.O4 = new Common_UI.Components.Input.PercentageInput();
            this.rdbKurzfristig = new System.Windows.Forms.RadioButton();
            this.rdbMittelfristig = new System.Windows.Forms.RadioButton();
            this.rdbLangfristig = new System.Windows.Forms.RadioButton();
            this.rdbSehrLangfristig = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.V4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.A5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.A4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.O3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.V3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.A3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.O2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.V2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.A1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.A2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.V1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.O1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.R5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.O5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.R4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.R3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.R2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.R1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.V5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.O4)).BeginInit();
            this.SuspendLayout();
            // 
            // V4
            // 
            Appearance30.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.V4.Appearance = Appearance30;
            this.V4.AutoSize = false;
            this.V4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.V4.Location = new System.Drawing.Point(614, 178);
            this.V4.Margin = new System.Windows.Forms.Padding(0);
            this.V4.MaskInput = "nnn.nn\\%";
            this.V4.MaxValue = 100;
            this.V4.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.V4.Name = "V4";
            this.V4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.V4.PromptChar = ' ';
            this.V4.Size = new System.Drawing.Size(62, 22);
            this.V4.TabIndex = 345;
            this.V4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.V4.Validated += new System.EventHandler(this.V4_Validated);
            // 
            // A5
            // 
            Appearance8.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.A5.Appearance = Appearance8;
            this.A5.AutoSize = false;
            this.A5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.A5.Location = new System.Drawing.Point(691, 58);
            this.A5.Margin = new System.Windows.Forms.Padding(0);
            this.A5.MaskInput = "nnn.nn\\%";
            this.A5.MaxValue = 100;
            this.A5.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.A5.Name = "A5";
            this.A5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.A5.PromptChar = ' ';
            this.A5.Size = new System.Drawing.Size(62, 22);
            this.A5.TabIndex = 346;
            this.A5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.A5.Validated += new System.EventHandler(this.A5_Validated);
            // 
            // Label40
            // 
            this.Label40.Location = new System.Drawing.Point(234, 18);
            this.Label40.Name = "Label40";
            this.Label40.Size = new System.Drawing.Size(96, 22);
            this.Label40.TabIndex = 360;
            this.Label40.Text = "Anlageform";
            // 
            // A4
            // 
            Appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.A4.Appearance = Appearance1;
            this.A4.AutoSize = false;
            this.A4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.A4.Location = new System.Drawing.Point(614, 58);
            this.A4.Margin = new System.Windows.Forms.Padding(0);
            this.A4.MaskInput = "nnn.nn\\%";
            this.A4.MaxValue = 100;
            this.A4.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.A4.Name = "A4";
            this.A4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.A4.PromptChar = ' ';
            this.A4.Size = new System.Drawing.Size(62, 22);
            this.A4.TabIndex = 342;
            this.A4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.A4.Validated += new System.EventHandler(this.A4_Validated);
            // 
            // O3
            // 
            Appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.O3.Appearance = Appearance4;
            this.O3.AutoSize = false;
            this.O3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.O3.Location = new System.Drawing.Point(537, 138);
            this.O3.Margin = new System.Windows.Forms.Padding(0);
            this.O3.MaskInput = "nnn.nn\\%";
            this.O3.MaxValue = 100;
            this.O3.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.O3.Name = "O3";
            this.O3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.O3.PromptChar = ' ';
            this.O3.Size = new System.Drawing.Size(62, 22);
            this.O3.TabIndex = 340;
            this.O3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.O3.Validated += new System.EventHandler(this.O3_Validated);
            // 
            // V3
            // 
            Appearance18.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.V3.Appearance = Appearance18;
            this.V3.AutoSize = false;
            this.V3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.V3.Location = new System.Drawing.Point(537, 178);
            this.V3.Margin = new System.Windows.Forms.Padding(0);
            this.V3.MaskInput = "nnn.nn\\%";
            this.V3.MaxValue = 100;
            this.V3.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.V3.Name = "V3";
            this.V3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.V3.PromptChar = ' ';
            this.V3.Size = new System.Drawing.Size(62, 22);
            this.V3.TabIndex = 341;
            this.V3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.V3.Validated += new System.EventHandler(this.V3_Validated);
            // 
            // Label38
            // 
            this.Label38.Location = new System.Drawing.Point(614, 18);
            this.Label38.Name = "Label38";
            this.Label38.Size = new System.Drawing.Size(62, 22);
            this.Label38.TabIndex = 357;
            this.Label38.Text = "Klasse 4";
            // 
            // A3
            // 
            Appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.A3.Appearance = Appearance7;
            this.A3.AutoSize = false;
            this.A3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.A3.Location = new System.Drawing.Point(537, 58);
            this.A3.Margin = new System.Windows.Forms.Padding(0);
            this.A3.MaskInput = "nnn.nn\\%";
            this.A3.MaxValue = 100;
            this.A3.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.A3.Name = "A3";
            this.A3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.A3.PromptChar = ' ';
            this.A3.Size = new System.Drawing.Size(62, 22);
            this.A3.TabIndex = 338;
            this.A3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.A3.Validated += new System.EventHandler(this.A3_Validated);
            // 
            // O2
            // 
            Appearance15.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.O2.Appearance = Appearance15;
            this.O2.AutoSize = false;
            this.O2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.O2.Location = new System.Drawing.Point(460, 138);
            this.O2.Margin = new System.Windows.Forms.Padding(0);
            this.O2.MaskInput = "nnn.nn\\%";
            this.O2.MaxValue = 100;
            this.O2.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.O2.Name = "O2";
            this.O2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.O2.PromptChar = ' ';
            this.O2.Size = new System.Drawing.Size(62, 22);
            this.O2.TabIndex = 336;
            this.O2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.O2.Validated += new System.EventHandler(this.O2_Validated);
            // 
            // Label36
            // 
            this.Label36.Location = new System.Drawing.Point(460, 18);
            this.Label36.Name = "Label36";
            this.Label36.Size = new System.Drawing.Size(62, 22);
            this.Label36.TabIndex = 354;
            this.Label36.Text = "Klasse 2";
            // 
            // Label35
            // 
            this.Label35.Location = new System.Drawing.Point(383, 18);
            this.Label35.Name = "Label35";
            this.Label35.Size = new System.Drawing.Size(62, 22);
            this.Label35.TabIndex = 352;
            this.Label35.Text = "Klasse 1";
            // 
            // V2
            // 
            Appearance16.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.V2.Appearance = Appearance16;
            this.V2.AutoSize = false;
            this.V2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.V2.Location = new System.Drawing.Point(460, 178);
            this.V2.Margin = new System.Windows.Forms.Padding(0);
            this.V2.MaskInput = "nnn.nn\\%";
            this.V2.MaxValue = 100;
            this.V2.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.V2.Name = "V2";
            this.V2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.V2.PromptChar = ' ';
            this.V2.Size = new System.Drawing.Size(62, 22);
            this.V2.TabIndex = 337;
            this.V2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.V2.Validated += new System.EventHandler(this.V2_Validated);
            // 
            // Label19
            // 
            this.Label19.Location = new System.Drawing.Point(12, 18);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(147, 22);
            this.Label19.TabIndex = 351;
            this.Label19.Text = "Anlagehorizont";
            // 
            // A1
            // 
            Appearance9.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.A1.Appearance = Appearance9;
            this.A1.AutoSize = false;
            this.A1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.A1.Location = new System.Drawing.Point(383, 58);
            this.A1.Margin = new System.Windows.Forms.Padding(0);
            this.A1.MaskInput = "nnn.nn\\%";
            this.A1.MaxValue = 100;
            this.A1.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.A1.Name = "A1";
            this.A1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.A1.PromptChar = ' ';
            this.A1.Size = new System.Drawing.Size(62, 22);
            this.A1.TabIndex = 330;
            this.A1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.A1.Validated += new System.EventHandler(this.A1_Validated);
            // 
            // A2
            // 
            Appearance12.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.A2.Appearance = Appearance12;
            this.A2.AutoSize = false;
            this.A2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.A2.Location = new System.Drawing.Point(460, 58);
            this.A2.Margin = new System.Windows.Forms.Padding(0);
            this.A2.MaskInput = "nnn.nn\\%";
            this.A2.MaxValue = 100;
            this.A2.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.A2.Name = "A2";
            this.A2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.A2.PromptChar = ' ';
            this.A2.Size = new System.Drawing.Size(62, 22);
            this.A2.TabIndex = 334;
            this.A2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.A2.Validated += new System.EventHandler(this.A2_Validated);
            // 
            // V1
            // 
            Appearance10.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.V1.Appearance = Appearance10;
            this.V1.AutoSize = false;
            this.V1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.V1.Location = new System.Drawing.Point(383, 178);
            this.V1.Margin = new System.Windows.Forms.Padding(0);
            this.V1.MaskInput = "nnn.nn\\%";
            this.V1.MaxValue = 100;
            this.V1.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.V1.Name = "V1";
            this.V1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.V1.PromptChar = ' ';
            this.V1.Size = new System.Drawing.Size(62, 22);
            this.V1.TabIndex = 333;
            this.V1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.V1.Validated += new System.EventHandler(this.V1_Validated);
            // 
            // O1
            // 
            Appearance13.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.O1.Appearance = Appearance13;
            this.O1.AutoSize = false;
            this.O1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.O1.Location = new System.Drawing.Point(383, 138);
            this.O1.Margin = new System.Windows.Forms.Padding(0);
            this.O1.MaskInput = "nnn.nn\\%";
            this.O1.MaxValue = 100;
            this.O1.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.O1.Name = "O1";
            this.O1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.O1.PromptChar = ' ';
            this.O1.Size = new System.Drawing.Size(62, 22);
            this.O1.TabIndex = 332;
            this.O1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.O1.Validated += new System.EventHandler(this.O1_Validated);
            // 
            // R5
            // 
            Appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.R5.Appearance = Appearance5;
            this.R5.AutoSize = false;
            this.R5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.R5.Location = new System.Drawing.Point(691, 98);
            this.R5.Margin = new System.Windows.Forms.Padding(0);
            this.R5.MaskInput = "nnn.nn\\%";
            this.R5.MaxValue = 100;
            this.R5.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.R5.Name = "R5";
            this.R5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.R5.PromptChar = ' ';
            this.R5.Size = new System.Drawing.Size(62, 22);
            this.R5.TabIndex = 347;
            this.R5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.R5.Validated += new System.EventHandler(this.R5_Validated);
            // 
            // O5
            // 
            Appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.O5.Appearance = Appearance3;
            this.O5.AutoSize = false;
            this.O5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.O5.Location = new System.Drawing.Point(691, 138);
            this.O5.Margin = new System.Windows.Forms.Padding(0);
            this.O5.MaskInput = "nnn.nn\\%";
            this.O5.MaxValue = 100;
            this.O5.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.O5.Name = "O5";
            this.O5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.O5.PromptChar = ' ';
            this.O5.Size = new System.Drawing.Size(62, 22);
            this.O5.TabIndex = 348;
            this.O5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.O5.Validated += new System.EventHandler(this.O5_Validated);
            // 
            // Label50
            // 
            this.Label50.Location = new System.Drawing.Point(537, 18);
            this.Label50.Name = "Label50";
            this.Label50.Size = new System.Drawing.Size(62, 22);
            this.Label50.TabIndex = 356;
            this.Label50.Text = "Klasse 3";
            // 
            // Label52
            // 
            this.Label52.Location = new System.Drawing.Point(12, 18);
            this.Label52.Name = "Label52";
            this.Label52.Size = new System.Drawing.Size(96, 20);
            this.Label52.TabIndex = 350;
            this.Label52.Text = "Anlagehorizont";
            // 
            // R4
            // 
            Appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.R4.Appearance = Appearance6;
            this.R4.AutoSize = false;
            this.R4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.R4.Location = new System.Drawing.Point(614, 98);
            this.R4.Margin = new System.Windows.Forms.Padding(0);
            this.R4.MaskInput = "nnn.nn\\%";
            this.R4.MaxValue = 100;
            this.R4.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.R4.Name = "R4";
            this.R4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.R4.PromptChar = ' ';
            this.R4.Size = new System.Drawing.Size(62, 22);
            this.R4.TabIndex = 343;
            this.R4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.R4.Validated += new System.EventHandler(this.R4_Validated);
            // 
            // Label41
            // 
            this.Label41.Location = new System.Drawing.Point(234, 58);
            this.Label41.Name = "Label41";
            this.Label41.Size = new System.Drawing.Size(140, 22);
            this.Label41.TabIndex = 361;
            this.Label41.Text = "Aktienfonds";
            // 
            // R3
            // 
            Appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.R3.Appearance = Appearance2;
            this.R3.AutoSize = false;
            this.R3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.R3.Location = new System.Drawing.Point(537, 98);
            this.R3.Margin = new System.Windows.Forms.Padding(0);
            this.R3.MaskInput = "nnn.nn\\%";
            this.R3.MaxValue = 100;
            this.R3.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.R3.Name = "R3";
            this.R3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.R3.PromptChar = ' ';
            this.R3.Size = new System.Drawing.Size(62, 22);
            this.R3.TabIndex = 339;
            this.R3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.R3.Validated += new System.EventHandler(this.R3_Validated);
            // 
            // R2
            // 
            Appearance27.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.R2.Appearance = Appearance27;
            this.R2.AutoSize = false;
            this.R2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.R2.Location = new System.Drawing.Point(460, 98);
            this.R2.Margin = new System.Windows.Forms.Padding(0);
            this.R2.MaskInput = "nnn.nn\\%";
            this.R2.MaxValue = 100;
            this.R2.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.R2.Name = "R2";
            this.R2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.R2.PromptChar = ' ';
            this.R2.Size = new System.Drawing.Size(62, 22);
            this.R2.TabIndex = 335;
            this.R2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.R2.Validated += new System.EventHandler(this.R2_Validated);
            // 
            // Label39
            // 
            this.Label39.Location = new System.Drawing.Point(691, 18);
            this.Label39.Name = "Label39";
            this.Label39.Size = new System.Drawing.Size(62, 22);
            this.Label39.TabIndex = 359;
            this.Label39.Text = "Klasse 5";
            // 
            // Label48
            // 
            this.Label48.Location = new System.Drawing.Point(234, 98);
            this.Label48.Name = "Label48";
            this.Label48.Size = new System.Drawing.Size(140, 22);
            this.Label48.TabIndex = 362;
            this.Label48.Text = "Rentenfonds";
            // 
            // R1
            // 
            Appearance26.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.R1.Appearance = Appearance26;
            this.R1.AutoSize = false;
            this.R1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.R1.Location = new System.Drawing.Point(383, 98);
            this.R1.Margin = new System.Windows.Forms.Padding(0);
            this.R1.MaskInput = "nnn.nn\\%";
            this.R1.MaxValue = 100;
            this.R1.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.R1.Name = "R1";
            this.R1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.R1.PromptChar = ' ';
            this.R1.Size = new System.Drawing.Size(62, 22);
            this.R1.TabIndex = 331;
            this.R1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.R1.Validated += new System.EventHandler(this.R1_Validated);
            // 
            // V5
            // 
            Appearance19.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.V5.Appearance = Appearance19;
            this.V5.AutoSize = false;
            this.V5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.V5.Location = new System.Drawing.Point(691, 178);
            this.V5.Margin = new System.Windows.Forms.Padding(0);
            this.V5.MaskInput = "nnn.nn\\%";
            this.V5.MaxValue = 100;
            this.V5.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.V5.Name = "V5";
            this.V5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.V5.PromptChar = ' ';
            this.V5.Size = new System.Drawing.Size(62, 22);
            this.V5.TabIndex = 349;
            this.V5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.V5.Validated += new System.EventHandler(this.V5_Validated);
            // 
            // Label44
            // 
            this.Label44.Location = new System.Drawing.Point(234, 178);
            this.Label44.Name = "Label44";
            this.Label44.Size = new System.Drawing.Size(140, 22);
            this.Label44.TabIndex = 364;
            this.Label44.Text = "Lebensversicherung";
            // 
            // Label43
            // 
            this.Label43.Location = new System.Drawing.Point(234, 138);
            this.Label43.Name = "Label43";
            this.Label43.Size = new System.Drawing.Size(140, 22);
            this.Label43.TabIndex = 363;
            this.Label43.Text = "offene Immobilienfonds";
            // 
            // O4
            // 
            Appearance14.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.O4.Appearance = Appearance14;
            this.O4.AutoSize = false;
            this.O4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.O4.Location = new System.Drawing.Point(614, 138);
            this.O4.Margin = new System.Windows.Forms.Padding(0);
            this.O4.MaskInput = "nnn.nn\\%";
            this.O4.MaxValue = 100;
            this.O4.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.O4.Name = "O4";
            this.O4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.O4.PromptChar = ' ';
            this.O4.Size = new System.Drawing.Size(62, 22);
            this.O4.TabIndex = 344;
            this.O4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.O4.Validated += new System.EventHandler(this.O4_Validated);
            // 
            // rdbKurzfristig
            // 
            this.rdbKurzfristig.Location = new System.Drawing.Point(15, 58);
            this.rdbKurzfristig.Name = "rdbKurzfristig";
            this.rdbKurzfristig.Size = new System.Drawing.Size(199, 22);
            this.rdbKurzfristig.TabIndex = 366;
            this.rdbKurzfristig.TabStop = true;
            this.rdbKurzfristig.Text = "kurzfristig (< 3 Jahre)";
            this.rdbKurzfristig.CheckedChanged += new System.EventHandler(this.rdbKurzfristig_CheckedChanged);
            // 
            // rdbMittelfristig
            // 
            this.rdbMittelfristig.Location = new System.Drawing.Point(15, 84);
            this.rdbMittelfristig.Name = "rdbMittelfristig";
            this.rdbMittelfristig.Size = new System.Drawing.Size(199, 22);
            this.rdbMittelfristig.TabIndex = 367;
            this.rdbMittelfristig.TabStop = true;
            this.rdbMittelfristig.Text = "mittelfristig (3 - 7 Jahre)";
            this.rdbMittelfristig.CheckedChanged += new System.EventHandler(this.rdbMittelfristig_CheckedChanged);
            // 
            // rdbLangfristig
            // 
            this.rdbLangfristig.Location = new System.Drawing.Point(15, 110);
            this.rdbLangfristig.Name = "rdbLangfristig";
            this.rdbLangfristig.Size = new System.Drawing.Size(199, 22);
            this.rdbLangfristig.TabIndex = 368;
            this.rdbLangfristig.TabStop = true;
            this.rdbLangfristig.Text = "langfristig ( 8 - 12 Jahre)";
            this.rdbLangfristig.CheckedChanged += new System.EventHandler(this.rdbLangfristig_CheckedChanged);
            // 
            // rdbSehrLangfristig
            // 
            this.rdbSehrLangfristig.Location = new System.Drawing.Point(15, 136);
            this.rdbSehrLangfristig.Name = "rdbSehrLangfristig";
            this.rdbSehrLangfristig.Size = new System.Drawing.Size(199, 22);
            this.rdbSehrLangfristig.TabIndex = 369;
            this.rdbSehrLangfristig.TabStop = true;
            this.rdbSehrLangfristig.Text = "sehr langfristig ( > 12 Jahre)";
            this.rdbSehrLangfristig.CheckedChanged += new System.EventHandler(this.rdbSehrLangfristig_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(11, 208);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(743, 50);
            this.label1.TabIndex = 370;
            this.label1.Text = "Hinweis: In der Beratung wird in Abhängigkeit von den verbleibenden Jahren bis zu" +
    "m gewünschten Rentenbeginn des Kunden die prozentuale Aufteilung des zugehörige" +
    "n Anlagehorizonts übernommen";
            // 
            // AssetAllocation
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label1);
            this.Controls.Add(this.rdbSehrLangfristig);
            this.Controls.Add(this.rdbLangfristig);
            this.Controls.Add(this.rdbMittelfristig);
            this.Controls.Add(this.rdbKurzfristig);
            this.Controls.Add(this.V4);
            this.Controls.Add(this.A5);
            this.Controls.Add(this.Label40);
            this.Controls.Add(this.A4);
            this.Controls.Add(this.O3);
            this.Controls.Add(this.V3);
            this.Controls.Add(this.Label38);
            this.Controls.Add(this.A3);
            this.Controls.Add(this.O2);
            this.Controls.Add(this.Label36);
            this.Controls.Add(this.Label35);
            this.Controls.Add(this.V2);
            this.Controls.Add(this.Label19);
            this.Controls.Add(this.A1);
            this.Controls.Add(this.A2);
            this.Controls.Add(this.V1);
            this.Controls.Add(this.O1);
            this.Controls.Add(this.R5);
            this.Controls.Add(this.O5);
            this.Controls.Add(this.Label50);
            this.Controls.Add(this.Label52);
            this.Controls.Add(this.R4);
            this.Controls.Add(this.Label41);
            this.Controls.Add(this.R3);
            this.Controls.Add(this.R2);
            this.Controls.Add(this.Label39);
            this.Controls.Add(this.Label48);
            this.Controls.Add(this.R1);
            this.Controls.Add(this.V5);
            this.Controls.Add(this.Label44);
            this.Controls.Add(this.Label43);
            this.Controls.Add(this.O4);
            this.Name = "AssetAllocation";
            this.Size = new System.Drawing.Size(787, 291);
            ((System.ComponentModel.ISupportInitialize)(this.V4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.A5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.A4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.O3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.V3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.A3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.O2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.V2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.A1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.A2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.V1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.O1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.R5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.O5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.R4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.R3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.R2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.R1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.V5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.O4)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
