using Infragistics.Win;
namespace Tool_UI.BAVArbG.ApplicationControls
{
    partial class ErgebnisBAV
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbBAVWeg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg = new System.Windows.Forms.BindingSource(this.components);
            this.naVLGesamt_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naAGZuschuss_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naBAVGesamtbeitrag_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoentgeltumwandlung_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2 = new Common_UI.Components.Input.PercentageInput();
            this.calcVL = new Common_UI.ButtonControls.CalcButton();
            this.naVLGesamt_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naAGZuschuss_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.calcAGZuschuss = new Common_UI.ButtonControls.CalcButton();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.naBAVGesamtbeitrag_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoentgeltumwandlung_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1 = new Common_UI.Components.Input.PercentageInput();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
            this.detailSVErsparnis = new Common_UI.ButtonControls.DetailButton();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.cbZeitraumVorteilBAV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.naErsparnisZeitraum_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naErsparnisNachSteuer_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naUnternehmenssteuern_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naErsparnisVorSteuer_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naSummeAGZuschuss_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naSV_Ersparnis_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naErsparnisZeitraum_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naErsparnisNachSteuer_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naUnternehmenssteuern_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naErsparnisVorSteuer_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naSummeAGZuschuss_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naSV_Ersparnis_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraLabel7 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamt_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVGesamtbeitrag_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoentgeltumwandlung_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeschaetzteMitarbeiterbeteiligung_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamt_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVGesamtbeitrag_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoentgeltumwandlung_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeschaetzteMitarbeiterbeteiligung_SZ1)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbZeitraumVorteilBAV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisZeitraum_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisNachSteuer_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmenssteuern_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisVorSteuer_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAGZuschuss_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSV_Ersparnis_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisZeitraum_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisNachSteuer_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmenssteuern_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisVorSteuer_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAGZuschuss_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSV_Ersparnis_SZ1)).BeginInit();
            this.panel3.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.cbBAVWeg);
            this.ultraGroupBox1.Controls.Add(this.naVLGesamt_SZ2);
            this.ultraGroupBox1.Controls.Add(this.naAGZuschuss_SZ2);
            this.ultraGroupBox1.Controls.Add(this.naBAVGesamtbeitrag_SZ2);
            this.ultraGroupBox1.Controls.Add(this.neBruttoentgeltumwandlung_SZ2);
            this.ultraGroupBox1.Controls.Add(this.neGeschaetzteMitarbeiterbeteiligung_SZ2);
            this.ultraGroupBox1.Controls.Add(this.calcVL);
            this.ultraGroupBox1.Controls.Add(this.naVLGesamt_SZ1);
            this.ultraGroupBox1.Controls.Add(this.naAGZuschuss_SZ1);
            this.ultraGroupBox1.Controls.Add(this.calcAGZuschuss);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel6);
            this.ultraGroupBox1.Controls.Add(this.naBAVGesamtbeitrag_SZ1);
            this.ultraGroupBox1.Controls.Add(this.neBruttoentgeltumwandlung_SZ1);
            this.ultraGroupBox1.Controls.Add(this.neGeschaetzteMitarbeiterbeteiligung_SZ1);
            this.ultraGroupBox1.Controls.Add(this.panel1);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel5);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel4);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel3);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel2);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel1);
            this.ultraGroupBox1.Controls.Add(this.label20);
            this.ultraGroupBox1.Controls.Add(this.label19);
            this.ultraGroupBox1.Controls.Add(this.label7);
            this.ultraGroupBox1.Location = new System.Drawing.Point(19, 13);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(785, 215);
            this.ultraGroupBox1.TabIndex = 1;
            this.ultraGroupBox1.Text = "Beitrag bAV pro Monat";
            // 
            // cbBAVWeg
            // 
            this.cbBAVWeg.DataSource = this.bindingAuswahlDurchfuehrungsweg;
            this.cbBAVWeg.DisplayMember = "Value";
            this.cbBAVWeg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBAVWeg.Location = new System.Drawing.Point(312, 16);
            this.cbBAVWeg.Name = "cbBAVWeg";
            this.cbBAVWeg.Size = new System.Drawing.Size(222, 21);
            this.cbBAVWeg.TabIndex = 1;
            this.cbBAVWeg.ValueMember = "Key";
            this.cbBAVWeg.ValueChanged += new System.EventHandler(this.cbBAVWeg_ValueChanged);
            // 
            // bindingAuswahlDurchfuehrungsweg
            // 
            this.bindingAuswahlDurchfuehrungsweg.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // naVLGesamt_SZ2
            // 
            appearance23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLGesamt_SZ2.Appearance = appearance23;
            this.naVLGesamt_SZ2.AutoSize = false;
            this.naVLGesamt_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLGesamt_SZ2.Location = new System.Drawing.Point(438, 98);
            this.naVLGesamt_SZ2.MaskInput = "{currency:-9.2}";
            this.naVLGesamt_SZ2.Name = "naVLGesamt_SZ2";
            this.naVLGesamt_SZ2.PromptChar = ' ';
            this.naVLGesamt_SZ2.ReadOnly = true;
            this.naVLGesamt_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naVLGesamt_SZ2.TabIndex = 51;
            this.naVLGesamt_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLGesamt_SZ2.TabStop = false;
            // 
            // naAGZuschuss_SZ2
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naAGZuschuss_SZ2.Appearance = appearance17;
            this.naAGZuschuss_SZ2.AutoSize = false;
            this.naAGZuschuss_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAGZuschuss_SZ2.Location = new System.Drawing.Point(438, 124);
            this.naAGZuschuss_SZ2.MaskInput = "{currency:-9.2}";
            this.naAGZuschuss_SZ2.Name = "naAGZuschuss_SZ2";
            this.naAGZuschuss_SZ2.PromptChar = ' ';
            this.naAGZuschuss_SZ2.ReadOnly = true;
            this.naAGZuschuss_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naAGZuschuss_SZ2.TabIndex = 50;
            this.naAGZuschuss_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAGZuschuss_SZ2.TabStop = false;
            // 
            // naBAVGesamtbeitrag_SZ2
            // 
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVGesamtbeitrag_SZ2.Appearance = appearance18;
            this.naBAVGesamtbeitrag_SZ2.AutoSize = false;
            this.naBAVGesamtbeitrag_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVGesamtbeitrag_SZ2.Location = new System.Drawing.Point(438, 150);
            this.naBAVGesamtbeitrag_SZ2.MaskInput = "{currency:-9.2}";
            this.naBAVGesamtbeitrag_SZ2.Name = "naBAVGesamtbeitrag_SZ2";
            this.naBAVGesamtbeitrag_SZ2.PromptChar = ' ';
            this.naBAVGesamtbeitrag_SZ2.ReadOnly = true;
            this.naBAVGesamtbeitrag_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naBAVGesamtbeitrag_SZ2.TabIndex = 48;
            this.naBAVGesamtbeitrag_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVGesamtbeitrag_SZ2.TabStop = false;
            // 
            // neBruttoentgeltumwandlung_SZ2
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBruttoentgeltumwandlung_SZ2.Appearance = appearance19;
            this.neBruttoentgeltumwandlung_SZ2.AutoSize = false;
            this.neBruttoentgeltumwandlung_SZ2.Location = new System.Drawing.Point(438, 72);
            this.neBruttoentgeltumwandlung_SZ2.Name = "neBruttoentgeltumwandlung_SZ2";
            this.neBruttoentgeltumwandlung_SZ2.PromptChar = ' ';
            this.neBruttoentgeltumwandlung_SZ2.Size = new System.Drawing.Size(96, 22);
            this.neBruttoentgeltumwandlung_SZ2.TabIndex = 4;
            this.neBruttoentgeltumwandlung_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoentgeltumwandlung_SZ2.Validated += new System.EventHandler(this.neBruttoentgeltumwandlung_SZ2_Validated);
            // 
            // neGeschaetzteMitarbeiterbeteiligung_SZ2
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.Appearance = appearance20;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.AutoSize = false;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.DataFilter = percentageDataFilter4;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.Location = new System.Drawing.Point(438, 182);
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.MaskInput = "nnn.nn\\%";
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.Name = "neGeschaetzteMitarbeiterbeteiligung_SZ2";
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.PromptChar = ' ';
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.Size = new System.Drawing.Size(96, 22);
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;

            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.SpinIncrement = new decimal(new int[] {1,
            0,
            0,
            65536});
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.TabIndex = 5;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ2.Validated += new System.EventHandler(this.neGeschaetzteMitarbeiterbeteiligung_SZ2_Validated);
            // 
            // calcVL
            // 
            appearance24.BackColor = System.Drawing.Color.Blue;
            appearance24.ForeColor = System.Drawing.Color.Blue;
            this.calcVL.Appearance = appearance24;
            this.calcVL.Location = new System.Drawing.Point(283, 98);
            this.calcVL.Name = "calcVL";
            this.calcVL.Size = new System.Drawing.Size(22, 22);
            this.calcVL.TabIndex = 46;
            this.calcVL.TabStop = false;
            this.calcVL.Tag = "calcButton";
            this.calcVL.Click += new System.EventHandler(this.calcVL_Click);
            // 
            // naVLGesamt_SZ1
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLGesamt_SZ1.Appearance = appearance11;
            this.naVLGesamt_SZ1.AutoSize = false;
            this.naVLGesamt_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLGesamt_SZ1.Location = new System.Drawing.Point(312, 98);
            this.naVLGesamt_SZ1.MaskInput = "{currency:-9.2}";
            this.naVLGesamt_SZ1.Name = "naVLGesamt_SZ1";
            this.naVLGesamt_SZ1.PromptChar = ' ';
            this.naVLGesamt_SZ1.ReadOnly = true;
            this.naVLGesamt_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naVLGesamt_SZ1.TabIndex = 45;
            this.naVLGesamt_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLGesamt_SZ1.TabStop = false;
            // 
            // naAGZuschuss_SZ1
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naAGZuschuss_SZ1.Appearance = appearance12;
            this.naAGZuschuss_SZ1.AutoSize = false;
            this.naAGZuschuss_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAGZuschuss_SZ1.Location = new System.Drawing.Point(312, 124);
            this.naAGZuschuss_SZ1.MaskInput = "{currency:-9.2}";
            this.naAGZuschuss_SZ1.Name = "naAGZuschuss_SZ1";
            this.naAGZuschuss_SZ1.PromptChar = ' ';
            this.naAGZuschuss_SZ1.ReadOnly = true;
            this.naAGZuschuss_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naAGZuschuss_SZ1.TabIndex = 44;
            this.naAGZuschuss_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAGZuschuss_SZ1.TabStop = false;
            // 
            // calcAGZuschuss
            // 
            appearance13.BackColor = System.Drawing.Color.Blue;
            appearance13.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss.Appearance = appearance13;
            this.calcAGZuschuss.Location = new System.Drawing.Point(283, 124);
            this.calcAGZuschuss.Name = "calcAGZuschuss";
            this.calcAGZuschuss.Size = new System.Drawing.Size(22, 22);
            this.calcAGZuschuss.TabIndex = 43;
            this.calcAGZuschuss.TabStop = false;
            this.calcAGZuschuss.Tag = "calcButton";
            this.calcAGZuschuss.Click += new System.EventHandler(this.calcAGZuschuss_Click);
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.Location = new System.Drawing.Point(6, 20);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(266, 22);
            this.ultraLabel6.TabIndex = 42;
            this.ultraLabel6.Text = "Durchführungsweg";
            // 
            // naBAVGesamtbeitrag_SZ1
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVGesamtbeitrag_SZ1.Appearance = appearance14;
            this.naBAVGesamtbeitrag_SZ1.AutoSize = false;
            this.naBAVGesamtbeitrag_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVGesamtbeitrag_SZ1.Location = new System.Drawing.Point(312, 150);
            this.naBAVGesamtbeitrag_SZ1.MaskInput = "{currency:-9.2}";
            this.naBAVGesamtbeitrag_SZ1.Name = "naBAVGesamtbeitrag_SZ1";
            this.naBAVGesamtbeitrag_SZ1.PromptChar = ' ';
            this.naBAVGesamtbeitrag_SZ1.ReadOnly = true;
            this.naBAVGesamtbeitrag_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naBAVGesamtbeitrag_SZ1.TabIndex = 40;
            this.naBAVGesamtbeitrag_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVGesamtbeitrag_SZ1.TabStop = false;
            // 
            // neBruttoentgeltumwandlung_SZ1
            // 
            appearance25.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBruttoentgeltumwandlung_SZ1.Appearance = appearance25;
            this.neBruttoentgeltumwandlung_SZ1.AutoSize = false;
            this.neBruttoentgeltumwandlung_SZ1.Location = new System.Drawing.Point(312, 72);
            this.neBruttoentgeltumwandlung_SZ1.Name = "neBruttoentgeltumwandlung_SZ1";
            this.neBruttoentgeltumwandlung_SZ1.PromptChar = ' ';
            this.neBruttoentgeltumwandlung_SZ1.Size = new System.Drawing.Size(96, 22);
            this.neBruttoentgeltumwandlung_SZ1.TabIndex = 2;
            this.neBruttoentgeltumwandlung_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoentgeltumwandlung_SZ1.Validated += new System.EventHandler(this.neBruttoentgeltumwandlung_SZ1_Validated);
            // 
            // neGeschaetzteMitarbeiterbeteiligung_SZ1
            // 
            appearance26.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.Appearance = appearance26;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.AutoSize = false;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.DataFilter = percentageDataFilter5;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.Location = new System.Drawing.Point(312, 182);
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.MaskInput = "nnn.nn\\%";
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.Name = "neGeschaetzteMitarbeiterbeteiligung_SZ1";
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.PromptChar = ' ';
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.Size = new System.Drawing.Size(96, 22);
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;

            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.SpinIncrement = new decimal(new int[] {1,
            0,
            0,
            65536});
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.TabIndex = 3;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGeschaetzteMitarbeiterbeteiligung_SZ1.Validated += new System.EventHandler(this.neGeschaetzteMitarbeiterbeteiligung_SZ1_Validated);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed;
            this.panel1.Location = new System.Drawing.Point(6, 176);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(528, 1);
            this.panel1.TabIndex = 38;
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.Location = new System.Drawing.Point(6, 150);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(299, 22);
            this.ultraLabel5.TabIndex = 37;
            this.ultraLabel5.Text = "4. Gesamtbeitrag (Durchschnitt pro Mitarbeiter)";
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.Location = new System.Drawing.Point(6, 124);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(266, 22);
            this.ultraLabel4.TabIndex = 36;
            this.ultraLabel4.Text = "3. AG-Zuschuss";
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.Location = new System.Drawing.Point(6, 182);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(266, 22);
            this.ultraLabel3.TabIndex = 35;
            this.ultraLabel3.Text = "Mitarbeiterbeteiligung";
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(6, 98);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(266, 22);
            this.ultraLabel2.TabIndex = 34;
            this.ultraLabel2.Text = "2. VWL-Umwidmung";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(6, 72);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(266, 22);
            this.ultraLabel1.TabIndex = 33;
            this.ultraLabel1.Text = "1. Entgeltumwandlung";
            // 
            // label20
            // 
            this.label20.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label20.Location = new System.Drawing.Point(438, 46);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(96, 22);
            this.label20.TabIndex = 32;
            this.label20.Tag = "labelMiddle";
            this.label20.Text = "nachher";
            // 
            // label19
            // 
            this.label19.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label19.Location = new System.Drawing.Point(312, 46);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(96, 22);
            this.label19.TabIndex = 31;
            this.label19.Tag = "labelMiddle";
            this.label19.Text = "vorher";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(6, 46);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(266, 22);
            this.label7.TabIndex = 23;
            this.label7.Text = "durchschnittlicher Beitrag pro Mitarbeiter";
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // detailSVErsparnis
            // 
            appearance27.BackColor = System.Drawing.Color.Green;
            appearance27.ForeColor = System.Drawing.Color.Green;
            this.detailSVErsparnis.Appearance = appearance27;
            this.detailSVErsparnis.Location = new System.Drawing.Point(283, 44);
            this.detailSVErsparnis.Name = "detailSVErsparnis";
            this.detailSVErsparnis.Size = new System.Drawing.Size(22, 22);
            this.detailSVErsparnis.TabIndex = 73;
            this.detailSVErsparnis.TabStop = false;
            this.detailSVErsparnis.Tag = "detailButton";
            this.detailSVErsparnis.Click += new System.EventHandler(this.detailSVErsparnis_Click);
            // 
            // label21
            // 
            this.label21.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label21.Location = new System.Drawing.Point(220, 181);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(59, 22);
            this.label21.TabIndex = 72;
            this.label21.Text = "Jahren";
            // 
            // cbZeitraumVorteilBAV
            // 
            this.cbZeitraumVorteilBAV.DropDownListWidth = 184;
            this.cbZeitraumVorteilBAV.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbZeitraumVorteilBAV.Location = new System.Drawing.Point(173, 181);
            this.cbZeitraumVorteilBAV.Name = "cbZeitraumVorteilBAV";
            this.cbZeitraumVorteilBAV.Size = new System.Drawing.Size(44, 21);
            this.cbZeitraumVorteilBAV.TabIndex = 49;
            this.cbZeitraumVorteilBAV.ValueChanged += new System.EventHandler(this.cbZeitraumVorteilBAV_ValueChanged);
            // 
            // naErsparnisZeitraum_SZ2
            // 
            appearance28.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance28.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance28.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisZeitraum_SZ2.Appearance = appearance28;
            this.naErsparnisZeitraum_SZ2.AutoSize = false;
            this.naErsparnisZeitraum_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisZeitraum_SZ2.Location = new System.Drawing.Point(438, 181);
            this.naErsparnisZeitraum_SZ2.MaskInput = "{currency:-9.2}";
            this.naErsparnisZeitraum_SZ2.Name = "naErsparnisZeitraum_SZ2";
            this.naErsparnisZeitraum_SZ2.PromptChar = ' ';
            this.naErsparnisZeitraum_SZ2.ReadOnly = true;
            this.naErsparnisZeitraum_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisZeitraum_SZ2.TabIndex = 71;
            this.naErsparnisZeitraum_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisZeitraum_SZ2.TabStop = false;
            // 
            // naErsparnisNachSteuer_SZ2
            // 
            appearance29.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance29.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisNachSteuer_SZ2.Appearance = appearance29;
            this.naErsparnisNachSteuer_SZ2.AutoSize = false;
            this.naErsparnisNachSteuer_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisNachSteuer_SZ2.Location = new System.Drawing.Point(438, 156);
            this.naErsparnisNachSteuer_SZ2.MaskInput = "{currency:-9.2}";
            this.naErsparnisNachSteuer_SZ2.Name = "naErsparnisNachSteuer_SZ2";
            this.naErsparnisNachSteuer_SZ2.PromptChar = ' ';
            this.naErsparnisNachSteuer_SZ2.ReadOnly = true;
            this.naErsparnisNachSteuer_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisNachSteuer_SZ2.TabIndex = 70;
            this.naErsparnisNachSteuer_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisNachSteuer_SZ2.TabStop = false;
            // 
            // naUnternehmenssteuern_SZ2
            // 
            appearance30.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance30.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naUnternehmenssteuern_SZ2.Appearance = appearance30;
            this.naUnternehmenssteuern_SZ2.AutoSize = false;
            this.naUnternehmenssteuern_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naUnternehmenssteuern_SZ2.Location = new System.Drawing.Point(438, 125);
            this.naUnternehmenssteuern_SZ2.MaskInput = "{currency:-9.2}";
            this.naUnternehmenssteuern_SZ2.Name = "naUnternehmenssteuern_SZ2";
            this.naUnternehmenssteuern_SZ2.PromptChar = ' ';
            this.naUnternehmenssteuern_SZ2.ReadOnly = true;
            this.naUnternehmenssteuern_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naUnternehmenssteuern_SZ2.TabIndex = 69;
            this.naUnternehmenssteuern_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naUnternehmenssteuern_SZ2.TabStop = false;
            // 
            // naErsparnisVorSteuer_SZ2
            // 
            appearance31.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance31.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance31.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisVorSteuer_SZ2.Appearance = appearance31;
            this.naErsparnisVorSteuer_SZ2.AutoSize = false;
            this.naErsparnisVorSteuer_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisVorSteuer_SZ2.Location = new System.Drawing.Point(438, 100);
            this.naErsparnisVorSteuer_SZ2.MaskInput = "{currency:-9.2}";
            this.naErsparnisVorSteuer_SZ2.Name = "naErsparnisVorSteuer_SZ2";
            this.naErsparnisVorSteuer_SZ2.PromptChar = ' ';
            this.naErsparnisVorSteuer_SZ2.ReadOnly = true;
            this.naErsparnisVorSteuer_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisVorSteuer_SZ2.TabIndex = 68;
            this.naErsparnisVorSteuer_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisVorSteuer_SZ2.TabStop = false;
            // 
            // naSummeAGZuschuss_SZ2
            // 
            appearance32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance32.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSummeAGZuschuss_SZ2.Appearance = appearance32;
            this.naSummeAGZuschuss_SZ2.AutoSize = false;
            this.naSummeAGZuschuss_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSummeAGZuschuss_SZ2.Location = new System.Drawing.Point(438, 69);
            this.naSummeAGZuschuss_SZ2.MaskInput = "{currency:-9.2}";
            this.naSummeAGZuschuss_SZ2.Name = "naSummeAGZuschuss_SZ2";
            this.naSummeAGZuschuss_SZ2.PromptChar = ' ';
            this.naSummeAGZuschuss_SZ2.ReadOnly = true;
            this.naSummeAGZuschuss_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naSummeAGZuschuss_SZ2.TabIndex = 67;
            this.naSummeAGZuschuss_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSummeAGZuschuss_SZ2.TabStop = false;
            // 
            // naSV_Ersparnis_SZ2
            // 
            appearance33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance33.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSV_Ersparnis_SZ2.Appearance = appearance33;
            this.naSV_Ersparnis_SZ2.AutoSize = false;
            this.naSV_Ersparnis_SZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSV_Ersparnis_SZ2.Location = new System.Drawing.Point(438, 44);
            this.naSV_Ersparnis_SZ2.MaskInput = "{currency:-9.2}";
            this.naSV_Ersparnis_SZ2.Name = "naSV_Ersparnis_SZ2";
            this.naSV_Ersparnis_SZ2.PromptChar = ' ';
            this.naSV_Ersparnis_SZ2.ReadOnly = true;
            this.naSV_Ersparnis_SZ2.Size = new System.Drawing.Size(96, 22);
            this.naSV_Ersparnis_SZ2.TabIndex = 66;
            this.naSV_Ersparnis_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSV_Ersparnis_SZ2.TabStop = false;
            // 
            // naErsparnisZeitraum_SZ1
            // 
            appearance34.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance34.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisZeitraum_SZ1.Appearance = appearance34;
            this.naErsparnisZeitraum_SZ1.AutoSize = false;
            this.naErsparnisZeitraum_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisZeitraum_SZ1.Location = new System.Drawing.Point(312, 181);
            this.naErsparnisZeitraum_SZ1.MaskInput = "{currency:-9.2}";
            this.naErsparnisZeitraum_SZ1.Name = "naErsparnisZeitraum_SZ1";
            this.naErsparnisZeitraum_SZ1.PromptChar = ' ';
            this.naErsparnisZeitraum_SZ1.ReadOnly = true;
            this.naErsparnisZeitraum_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisZeitraum_SZ1.TabIndex = 65;
            this.naErsparnisZeitraum_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisZeitraum_SZ1.TabStop = false;
            // 
            // naErsparnisNachSteuer_SZ1
            // 
            appearance35.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance35.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisNachSteuer_SZ1.Appearance = appearance35;
            this.naErsparnisNachSteuer_SZ1.AutoSize = false;
            this.naErsparnisNachSteuer_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisNachSteuer_SZ1.Location = new System.Drawing.Point(312, 156);
            this.naErsparnisNachSteuer_SZ1.MaskInput = "{currency:-9.2}";
            this.naErsparnisNachSteuer_SZ1.Name = "naErsparnisNachSteuer_SZ1";
            this.naErsparnisNachSteuer_SZ1.PromptChar = ' ';
            this.naErsparnisNachSteuer_SZ1.ReadOnly = true;
            this.naErsparnisNachSteuer_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisNachSteuer_SZ1.TabIndex = 64;
            this.naErsparnisNachSteuer_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisNachSteuer_SZ1.TabStop = false;
            // 
            // naUnternehmenssteuern_SZ1
            // 
            appearance36.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naUnternehmenssteuern_SZ1.Appearance = appearance36;
            this.naUnternehmenssteuern_SZ1.AutoSize = false;
            this.naUnternehmenssteuern_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naUnternehmenssteuern_SZ1.Location = new System.Drawing.Point(312, 125);
            this.naUnternehmenssteuern_SZ1.MaskInput = "{currency:-9.2}";
            this.naUnternehmenssteuern_SZ1.Name = "naUnternehmenssteuern_SZ1";
            this.naUnternehmenssteuern_SZ1.PromptChar = ' ';
            this.naUnternehmenssteuern_SZ1.ReadOnly = true;
            this.naUnternehmenssteuern_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naUnternehmenssteuern_SZ1.TabIndex = 63;
            this.naUnternehmenssteuern_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naUnternehmenssteuern_SZ1.TabStop = false;
            // 
            // naErsparnisVorSteuer_SZ1
            // 
            appearance37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance37.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naErsparnisVorSteuer_SZ1.Appearance = appearance37;
            this.naErsparnisVorSteuer_SZ1.AutoSize = false;
            this.naErsparnisVorSteuer_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naErsparnisVorSteuer_SZ1.Location = new System.Drawing.Point(312, 100);
            this.naErsparnisVorSteuer_SZ1.MaskInput = "{currency:-9.2}";
            this.naErsparnisVorSteuer_SZ1.Name = "naErsparnisVorSteuer_SZ1";
            this.naErsparnisVorSteuer_SZ1.PromptChar = ' ';
            this.naErsparnisVorSteuer_SZ1.ReadOnly = true;
            this.naErsparnisVorSteuer_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naErsparnisVorSteuer_SZ1.TabIndex = 62;
            this.naErsparnisVorSteuer_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErsparnisVorSteuer_SZ1.TabStop = false;
            // 
            // naSummeAGZuschuss_SZ1
            // 
            appearance38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance38.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSummeAGZuschuss_SZ1.Appearance = appearance38;
            this.naSummeAGZuschuss_SZ1.AutoSize = false;
            this.naSummeAGZuschuss_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSummeAGZuschuss_SZ1.Location = new System.Drawing.Point(312, 69);
            this.naSummeAGZuschuss_SZ1.MaskInput = "{currency:-9.2}";
            this.naSummeAGZuschuss_SZ1.Name = "naSummeAGZuschuss_SZ1";
            this.naSummeAGZuschuss_SZ1.PromptChar = ' ';
            this.naSummeAGZuschuss_SZ1.ReadOnly = true;
            this.naSummeAGZuschuss_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naSummeAGZuschuss_SZ1.TabIndex = 61;
            this.naSummeAGZuschuss_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSummeAGZuschuss_SZ1.TabStop = false;
            // 
            // naSV_Ersparnis_SZ1
            // 
            appearance21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSV_Ersparnis_SZ1.Appearance = appearance21;
            this.naSV_Ersparnis_SZ1.AutoSize = false;
            this.naSV_Ersparnis_SZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSV_Ersparnis_SZ1.Location = new System.Drawing.Point(312, 44);
            this.naSV_Ersparnis_SZ1.MaskInput = "{currency:-9.2}";
            this.naSV_Ersparnis_SZ1.Name = "naSV_Ersparnis_SZ1";
            this.naSV_Ersparnis_SZ1.PromptChar = ' ';
            this.naSV_Ersparnis_SZ1.ReadOnly = true;
            this.naSV_Ersparnis_SZ1.Size = new System.Drawing.Size(96, 22);
            this.naSV_Ersparnis_SZ1.TabIndex = 60;
            this.naSV_Ersparnis_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSV_Ersparnis_SZ1.TabStop = false;
            // 
            // panel3
            // 
            this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed;
            this.panel3.Location = new System.Drawing.Point(9, 150);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(528, 1);
            this.panel3.TabIndex = 59;
            // 
            // ultraLabel7
            // 
            this.ultraLabel7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraLabel7.Location = new System.Drawing.Point(438, 19);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(96, 22);
            this.ultraLabel7.TabIndex = 58;
            this.ultraLabel7.Tag = "labelMiddle";
            this.ultraLabel7.Text = "nachher";
            // 
            // ultraLabel8
            // 
            this.ultraLabel8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraLabel8.Location = new System.Drawing.Point(312, 19);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(97, 22);
            this.ultraLabel8.TabIndex = 57;
            this.ultraLabel8.Tag = "labelMiddle";
            this.ultraLabel8.Text = "vorher";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed;
            this.panel2.Location = new System.Drawing.Point(9, 94);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(528, 1);
            this.panel2.TabIndex = 56;
            // 
            // label18
            // 
            this.label18.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label18.Location = new System.Drawing.Point(6, 125);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(263, 22);
            this.label18.TabIndex = 55;
            this.label18.Text = "abzüglich Unternehmenssteuern";
            // 
            // label17
            // 
            this.label17.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label17.Location = new System.Drawing.Point(7, 156);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(260, 22);
            this.label17.TabIndex = 54;
            this.label17.Text = "= Ersparnis nach Unternehmenssteuern";
            // 
            // label16
            // 
            this.label16.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label16.Location = new System.Drawing.Point(6, 100);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(263, 22);
            this.label16.TabIndex = 53;
            this.label16.Text = "= Ersparnis vor Unternehmenssteuern ";
            // 
            // label15
            // 
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(7, 181);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(162, 22);
            this.label15.TabIndex = 52;
            this.label15.Text = "Summe der Ersparnis nach";
            // 
            // label14
            // 
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(6, 44);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(249, 22);
            this.label14.TabIndex = 51;
            this.label14.Text = "Sozialabgabenersparnis ";
            // 
            // label13
            // 
            this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.Location = new System.Drawing.Point(6, 69);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(263, 22);
            this.label13.TabIndex = 50;
            this.label13.Text = "abzüglich Arbeitgeberzuschuss";
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Controls.Add(this.label14);
            this.ultraGroupBox2.Controls.Add(this.detailSVErsparnis);
            this.ultraGroupBox2.Controls.Add(this.label13);
            this.ultraGroupBox2.Controls.Add(this.label21);
            this.ultraGroupBox2.Controls.Add(this.label15);
            this.ultraGroupBox2.Controls.Add(this.cbZeitraumVorteilBAV);
            this.ultraGroupBox2.Controls.Add(this.label16);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisZeitraum_SZ2);
            this.ultraGroupBox2.Controls.Add(this.label17);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisNachSteuer_SZ2);
            this.ultraGroupBox2.Controls.Add(this.label18);
            this.ultraGroupBox2.Controls.Add(this.naUnternehmenssteuern_SZ2);
            this.ultraGroupBox2.Controls.Add(this.panel2);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisVorSteuer_SZ2);
            this.ultraGroupBox2.Controls.Add(this.ultraLabel8);
            this.ultraGroupBox2.Controls.Add(this.naSummeAGZuschuss_SZ2);
            this.ultraGroupBox2.Controls.Add(this.ultraLabel7);
            this.ultraGroupBox2.Controls.Add(this.naSV_Ersparnis_SZ2);
            this.ultraGroupBox2.Controls.Add(this.panel3);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisZeitraum_SZ1);
            this.ultraGroupBox2.Controls.Add(this.naSV_Ersparnis_SZ1);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisNachSteuer_SZ1);
            this.ultraGroupBox2.Controls.Add(this.naSummeAGZuschuss_SZ1);
            this.ultraGroupBox2.Controls.Add(this.naUnternehmenssteuern_SZ1);
            this.ultraGroupBox2.Controls.Add(this.naErsparnisVorSteuer_SZ1);
            this.ultraGroupBox2.Location = new System.Drawing.Point(25, 237);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(779, 215);
            this.ultraGroupBox2.TabIndex = 74;
            this.ultraGroupBox2.Text = "Jährliche Auswirkungen auf das Unternehmen";
            // 
            // ErgebnisBAV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraGroupBox2);
            this.Controls.Add(this.ultraGroupBox1);
            this.Name = "ErgebnisBAV";
            this.Size = new System.Drawing.Size(825, 566);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamt_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVGesamtbeitrag_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoentgeltumwandlung_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeschaetzteMitarbeiterbeteiligung_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamt_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVGesamtbeitrag_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoentgeltumwandlung_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeschaetzteMitarbeiterbeteiligung_SZ1)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbZeitraumVorteilBAV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisZeitraum_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisNachSteuer_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmenssteuern_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisVorSteuer_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAGZuschuss_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSV_Ersparnis_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisZeitraum_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisNachSteuer_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmenssteuern_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErsparnisVorSteuer_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAGZuschuss_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSV_Ersparnis_SZ1)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            this.ultraGroupBox2.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label19;
        private System.Windows.Forms.BindingSource bindingBundesland;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Common_UI.Components.Input.CurrencyInput naBAVGesamtbeitrag_SZ1;
        private Common_UI.Components.Input.CurrencyInput neBruttoentgeltumwandlung_SZ1;
        private Common_UI.Components.Input.PercentageInput neGeschaetzteMitarbeiterbeteiligung_SZ1;
        private Common_UI.Components.Input.CurrencyInput naVLGesamt_SZ2;
        private Common_UI.Components.Input.CurrencyInput naAGZuschuss_SZ2;
        private Common_UI.Components.Input.CurrencyInput naBAVGesamtbeitrag_SZ2;
        private Common_UI.Components.Input.CurrencyInput neBruttoentgeltumwandlung_SZ2;
        private Common_UI.Components.Input.PercentageInput neGeschaetzteMitarbeiterbeteiligung_SZ2;
        private Common_UI.ButtonControls.CalcButton calcVL;
        private Common_UI.Components.Input.CurrencyInput naVLGesamt_SZ1;
        private Common_UI.Components.Input.CurrencyInput naAGZuschuss_SZ1;
        private Common_UI.ButtonControls.CalcButton calcAGZuschuss;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBAVWeg;
        protected System.Windows.Forms.BindingSource bindingAuswahlDurchfuehrungsweg;
        private Common_UI.ButtonControls.DetailButton detailSVErsparnis;
        private Infragistics.Win.Misc.UltraLabel label21;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbZeitraumVorteilBAV;
        private Common_UI.Components.Input.CurrencyInput naErsparnisZeitraum_SZ2;
        private Common_UI.Components.Input.CurrencyInput naErsparnisNachSteuer_SZ2;
        private Common_UI.Components.Input.CurrencyInput naUnternehmenssteuern_SZ2;
        private Common_UI.Components.Input.CurrencyInput naErsparnisVorSteuer_SZ2;
        private Common_UI.Components.Input.CurrencyInput naSummeAGZuschuss_SZ2;
        private Common_UI.Components.Input.CurrencyInput naSV_Ersparnis_SZ2;
        private Common_UI.Components.Input.CurrencyInput naErsparnisZeitraum_SZ1;
        private Common_UI.Components.Input.CurrencyInput naErsparnisNachSteuer_SZ1;
        private Common_UI.Components.Input.CurrencyInput naUnternehmenssteuern_SZ1;
        private Common_UI.Components.Input.CurrencyInput naErsparnisVorSteuer_SZ1;
        private Common_UI.Components.Input.CurrencyInput naSummeAGZuschuss_SZ1;
        private Common_UI.Components.Input.CurrencyInput naSV_Ersparnis_SZ1;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraLabel ultraLabel7;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
    }
}
