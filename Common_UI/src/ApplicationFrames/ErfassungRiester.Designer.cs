namespace Common_UI.ApplicationFrames
{
    partial class ErfassungRiester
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVorgabenInteressent = new Infragistics.Win.Misc.UltraPanel();
            this.cmbProduktVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.rdbZulageVI = new System.Windows.Forms.RadioButton();
            this.cmbBeitragsVarianteVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBeitragsVarianteVI = new System.Windows.Forms.BindingSource(this.components);
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbBeitragProMonat = new System.Windows.Forms.RadioButton();
            this.rdbBeitragProJahr = new System.Windows.Forms.RadioButton();
            this.neNettobeitragVI = new Common_UI.Components.Input.CurrencyInput();
            this.neSteuerersparnisVI = new Common_UI.Components.Input.CurrencyInput();
            this.neEigenbeitragVI = new Common_UI.Components.Input.CurrencyInput();
            this.neZulageVI = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragVI = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVorgabenPartner = new Infragistics.Win.Misc.UltraPanel();
            this.rdbZulagePA = new System.Windows.Forms.RadioButton();
            this.cmbBeitragsVariantePA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBeitragsVariantePA = new System.Windows.Forms.BindingSource(this.components);
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.neNettobeitragPA = new Common_UI.Components.Input.CurrencyInput();
            this.neSteuerersparnisPA = new Common_UI.Components.Input.CurrencyInput();
            this.neEigenbeitragPA = new Common_UI.Components.Input.CurrencyInput();
            this.neZulagePA = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragPA = new Common_UI.Components.Input.CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBeitragssituationInteressent = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBeitragssituationPartner = new Infragistics.Win.Misc.UltraPanel();
            this.grpBerechnungsvorgabenVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpBeitragssituationVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpBerechnungsvorgabenPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpBeitragssituationPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlHeader.SuspendLayout();
            this.pnlVorgabenInteressent.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsVarianteVI)).BeginInit();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitragVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenbeitragVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZulageVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragVI)).BeginInit();
            this.pnlVorgabenPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsVariantePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenbeitragPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZulagePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPA)).BeginInit();
            this.pnlBeitragssituationInteressent.SuspendLayout();
            this.pnlBeitragssituationPartner.SuspendLayout();
            this.grpBerechnungsvorgabenVI.SuspendLayout();
            this.grpBeitragssituationVI.SuspendLayout();
            this.grpBerechnungsvorgabenPA.SuspendLayout();
            this.grpBeitragssituationPA.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(777, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(72, 13);
            this.lblTitel.Text = "Riester-Rente";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            this.btnAbbrechen.Location = new System.Drawing.Point(404, 382);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(278, 382);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 3);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(144, 23);
            this.label1.TabIndex = 0;
            this.label1.Text = "Beitragsvariante";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 34);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(144, 21);
            this.label2.TabIndex = 1;
            this.label2.Text = "Zuordnung Kinderzulage";
            // 
            // pnlVorgabenInteressent
            // 
            // 
            // pnlVorgabenInteressent.ClientArea
            // 
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.cmbProduktVariante);
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.rdbZulageVI);
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.cmbBeitragsVarianteVI);
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.label1);
            this.pnlVorgabenInteressent.ClientArea.Controls.Add(this.label2);
            this.pnlVorgabenInteressent.Location = new System.Drawing.Point(12, 20);
            this.pnlVorgabenInteressent.Name = "pnlVorgabenInteressent";
            this.pnlVorgabenInteressent.Size = new System.Drawing.Size(355, 90);
            this.pnlVorgabenInteressent.TabIndex = 1;
            // 
            // cmbProduktVariante
            // 
            this.cmbProduktVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbProduktVariante.Location = new System.Drawing.Point(160, 62);
            this.cmbProduktVariante.Name = "cmbProduktVariante";
            this.cmbProduktVariante.Size = new System.Drawing.Size(170, 21);
            this.cmbProduktVariante.TabIndex = 11;
            this.cmbProduktVariante.ValueChanged += new System.EventHandler(this.cmbProduktVariante_SelectedIndexChanged);
            // 
            // rdbZulageVI
            // 
            this.rdbZulageVI.Location = new System.Drawing.Point(160, 34);
            this.rdbZulageVI.Name = "rdbZulageVI";
            this.rdbZulageVI.Size = new System.Drawing.Size(133, 21);
            this.rdbZulageVI.TabIndex = 10;
            this.rdbZulageVI.Text = "Vater";
            this.rdbZulageVI.CheckedChanged += new System.EventHandler(this.rdbZulageVI_CheckedChanged);
            // 
            // cmbBeitragsVarianteVI
            // 
            this.cmbBeitragsVarianteVI.DataSource = this.bindingBeitragsVarianteVI;
            this.cmbBeitragsVarianteVI.DisplayMember = "Value";
            this.cmbBeitragsVarianteVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbBeitragsVarianteVI.Location = new System.Drawing.Point(160, 3);
            this.cmbBeitragsVarianteVI.Name = "cmbBeitragsVarianteVI";
            this.cmbBeitragsVarianteVI.Size = new System.Drawing.Size(170, 21);
            this.cmbBeitragsVarianteVI.TabIndex = 9;
            this.cmbBeitragsVarianteVI.ValueMember = "Key";
            this.cmbBeitragsVarianteVI.ValueChanged += new System.EventHandler(this.cmbBeitragsVarianteVI_SelectedIndexChanged);
            // 
            // bindingBeitragsVarianteVI
            // 
            this.bindingBeitragsVarianteVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(3, 62);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(144, 23);
            this.lblProduktvariante.TabIndex = 2;
            this.lblProduktvariante.Text = "Produktvariante";
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.rdbBeitragProMonat);
            this.panel3.ClientArea.Controls.Add(this.rdbBeitragProJahr);
            this.panel3.Location = new System.Drawing.Point(160, 9);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(185, 22);
            this.panel3.TabIndex = 13;
            // 
            // rdbBeitragProMonat
            // 
            this.rdbBeitragProMonat.AutoSize = true;
            this.rdbBeitragProMonat.Location = new System.Drawing.Point(0, 0);
            this.rdbBeitragProMonat.Name = "rdbBeitragProMonat";
            this.rdbBeitragProMonat.Size = new System.Drawing.Size(73, 17);
            this.rdbBeitragProMonat.TabIndex = 13;
            this.rdbBeitragProMonat.Text = "pro Monat";
            this.rdbBeitragProMonat.CheckedChanged += new System.EventHandler(this.rdbBeitragProMonat_CheckedChanged);
            // 
            // rdbBeitragProJahr
            // 
            this.rdbBeitragProJahr.AutoSize = true;
            this.rdbBeitragProJahr.Location = new System.Drawing.Point(81, 0);
            this.rdbBeitragProJahr.Name = "rdbBeitragProJahr";
            this.rdbBeitragProJahr.Size = new System.Drawing.Size(63, 17);
            this.rdbBeitragProJahr.TabIndex = 14;
            this.rdbBeitragProJahr.Text = "pro Jahr";
            this.rdbBeitragProJahr.CheckedChanged += new System.EventHandler(this.rdbBeitragProJahr_CheckedChanged);
            // 
            // neNettobeitragVI
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitragVI.Appearance = appearance9;
            this.neNettobeitragVI.AutoSize = false;
            this.neNettobeitragVI.Location = new System.Drawing.Point(160, 151);
            this.neNettobeitragVI.Name = "neNettobeitragVI";
            this.neNettobeitragVI.PromptChar = ' ';
            this.neNettobeitragVI.ReadOnly = true;
            this.neNettobeitragVI.Size = new System.Drawing.Size(120, 22);
            this.neNettobeitragVI.TabIndex = 19;
            this.neNettobeitragVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitragVI.TabStop = false;
            // 
            // neSteuerersparnisVI
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerersparnisVI.Appearance = appearance10;
            this.neSteuerersparnisVI.AutoSize = false;
            this.neSteuerersparnisVI.Location = new System.Drawing.Point(160, 123);
            this.neSteuerersparnisVI.Name = "neSteuerersparnisVI";
            this.neSteuerersparnisVI.PromptChar = ' ';
            this.neSteuerersparnisVI.ReadOnly = true;
            this.neSteuerersparnisVI.Size = new System.Drawing.Size(120, 22);
            this.neSteuerersparnisVI.TabIndex = 18;
            this.neSteuerersparnisVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerersparnisVI.TabStop = false;
            // 
            // neEigenbeitragVI
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEigenbeitragVI.Appearance = appearance3;
            this.neEigenbeitragVI.AutoSize = false;
            this.neEigenbeitragVI.Location = new System.Drawing.Point(160, 95);
            this.neEigenbeitragVI.Name = "neEigenbeitragVI";
            this.neEigenbeitragVI.PromptChar = ' ';
            this.neEigenbeitragVI.ReadOnly = true;
            this.neEigenbeitragVI.Size = new System.Drawing.Size(120, 22);
            this.neEigenbeitragVI.TabIndex = 17;
            this.neEigenbeitragVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEigenbeitragVI.TabStop = false;
            this.neEigenbeitragVI.Validated += new System.EventHandler(this.neEigenbeitragVI_Validated);
            // 
            // neZulageVI
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZulageVI.Appearance = appearance6;
            this.neZulageVI.AutoSize = false;
            this.neZulageVI.Location = new System.Drawing.Point(160, 67);
            this.neZulageVI.Name = "neZulageVI";
            this.neZulageVI.PromptChar = ' ';
            this.neZulageVI.ReadOnly = true;
            this.neZulageVI.Size = new System.Drawing.Size(120, 22);
            this.neZulageVI.TabIndex = 16;
            this.neZulageVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZulageVI.TabStop = false;
            // 
            // neBruttoBeitragVI
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragVI.Appearance = appearance2;
            this.neBruttoBeitragVI.AutoSize = false;
            this.neBruttoBeitragVI.Location = new System.Drawing.Point(160, 39);
            this.neBruttoBeitragVI.Name = "neBruttoBeitragVI";
            this.neBruttoBeitragVI.PromptChar = ' ';
            this.neBruttoBeitragVI.ReadOnly = true;
            this.neBruttoBeitragVI.Size = new System.Drawing.Size(120, 22);
            this.neBruttoBeitragVI.TabIndex = 15;
            this.neBruttoBeitragVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragVI.TabStop = false;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(3, 151);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(144, 22);
            this.label9.TabIndex = 8;
            this.label9.Text = "= Nettobeitrag";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(3, 123);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(144, 22);
            this.label6.TabIndex = 7;
            this.label6.Text = "abzgl. Steuerersparnis";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(3, 67);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(144, 22);
            this.label7.TabIndex = 5;
            this.label7.Text = "abzgl. Zulagen";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(3, 95);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(144, 22);
            this.label8.TabIndex = 6;
            this.label8.Text = "= Eigenbeitrag";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 39);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(144, 22);
            this.label5.TabIndex = 4;
            this.label5.Text = "Bruttobeitrag";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 11);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(144, 22);
            this.label4.TabIndex = 3;
            this.label4.Text = "Anzeige der Werte";
            // 
            // pnlVorgabenPartner
            // 
            // 
            // pnlVorgabenPartner.ClientArea
            // 
            this.pnlVorgabenPartner.ClientArea.Controls.Add(this.rdbZulagePA);
            this.pnlVorgabenPartner.ClientArea.Controls.Add(this.cmbBeitragsVariantePA);
            this.pnlVorgabenPartner.ClientArea.Controls.Add(this.label17);
            this.pnlVorgabenPartner.ClientArea.Controls.Add(this.label18);
            this.pnlVorgabenPartner.Location = new System.Drawing.Point(12, 20);
            this.pnlVorgabenPartner.Name = "pnlVorgabenPartner";
            this.pnlVorgabenPartner.Size = new System.Drawing.Size(355, 90);
            this.pnlVorgabenPartner.TabIndex = 20;
            // 
            // rdbZulagePA
            // 
            this.rdbZulagePA.Location = new System.Drawing.Point(160, 34);
            this.rdbZulagePA.Name = "rdbZulagePA";
            this.rdbZulagePA.Size = new System.Drawing.Size(170, 21);
            this.rdbZulagePA.TabIndex = 10;
            this.rdbZulagePA.Text = "Mutter";
            this.rdbZulagePA.CheckedChanged += new System.EventHandler(this.rdbZulagePA_CheckedChanged);
            // 
            // cmbBeitragsVariantePA
            // 
            this.cmbBeitragsVariantePA.DataSource = this.bindingBeitragsVariantePA;
            this.cmbBeitragsVariantePA.DisplayMember = "Value";
            this.cmbBeitragsVariantePA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbBeitragsVariantePA.Location = new System.Drawing.Point(160, 3);
            this.cmbBeitragsVariantePA.Name = "cmbBeitragsVariantePA";
            this.cmbBeitragsVariantePA.Size = new System.Drawing.Size(170, 21);
            this.cmbBeitragsVariantePA.TabIndex = 9;
            this.cmbBeitragsVariantePA.ValueMember = "Key";
            this.cmbBeitragsVariantePA.ValueChanged += new System.EventHandler(this.cmbBeitragsVariantePA_SelectedIndexChanged);
            // 
            // bindingBeitragsVariantePA
            // 
            this.bindingBeitragsVariantePA.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(3, 3);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(120, 23);
            this.label17.TabIndex = 0;
            this.label17.Text = "Beitragsvariante";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(3, 34);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(160, 21);
            this.label18.TabIndex = 1;
            this.label18.Text = "Zuordnung Kinderzulage";
            // 
            // neNettobeitragPA
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitragPA.Appearance = appearance1;
            this.neNettobeitragPA.AutoSize = false;
            this.neNettobeitragPA.Location = new System.Drawing.Point(159, 151);
            this.neNettobeitragPA.Name = "neNettobeitragPA";
            this.neNettobeitragPA.PromptChar = ' ';
            this.neNettobeitragPA.ReadOnly = true;
            this.neNettobeitragPA.Size = new System.Drawing.Size(120, 22);
            this.neNettobeitragPA.TabIndex = 19;
            this.neNettobeitragPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitragPA.TabStop = false;
            // 
            // neSteuerersparnisPA
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerersparnisPA.Appearance = appearance4;
            this.neSteuerersparnisPA.AutoSize = false;
            this.neSteuerersparnisPA.Location = new System.Drawing.Point(159, 123);
            this.neSteuerersparnisPA.Name = "neSteuerersparnisPA";
            this.neSteuerersparnisPA.PromptChar = ' ';
            this.neSteuerersparnisPA.ReadOnly = true;
            this.neSteuerersparnisPA.Size = new System.Drawing.Size(120, 22);
            this.neSteuerersparnisPA.TabIndex = 18;
            this.neSteuerersparnisPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerersparnisPA.TabStop = false;
            // 
            // neEigenbeitragPA
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEigenbeitragPA.Appearance = appearance5;
            this.neEigenbeitragPA.AutoSize = false;
            this.neEigenbeitragPA.Location = new System.Drawing.Point(159, 95);
            this.neEigenbeitragPA.Name = "neEigenbeitragPA";
            this.neEigenbeitragPA.PromptChar = ' ';
            this.neEigenbeitragPA.ReadOnly = true;
            this.neEigenbeitragPA.Size = new System.Drawing.Size(120, 22);
            this.neEigenbeitragPA.TabIndex = 17;
            this.neEigenbeitragPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEigenbeitragPA.TabStop = false;
            this.neEigenbeitragPA.Validated += new System.EventHandler(this.neEigenbeitragPA_Validated);
            // 
            // neZulagePA
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZulagePA.Appearance = appearance7;
            this.neZulagePA.AutoSize = false;
            this.neZulagePA.Location = new System.Drawing.Point(159, 67);
            this.neZulagePA.Name = "neZulagePA";
            this.neZulagePA.PromptChar = ' ';
            this.neZulagePA.ReadOnly = true;
            this.neZulagePA.Size = new System.Drawing.Size(120, 22);
            this.neZulagePA.TabIndex = 16;
            this.neZulagePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZulagePA.TabStop = false;
            // 
            // neBruttoBeitragPA
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragPA.Appearance = appearance8;
            this.neBruttoBeitragPA.AutoSize = false;
            this.neBruttoBeitragPA.Location = new System.Drawing.Point(159, 39);
            this.neBruttoBeitragPA.Name = "neBruttoBeitragPA";
            this.neBruttoBeitragPA.PromptChar = ' ';
            this.neBruttoBeitragPA.ReadOnly = true;
            this.neBruttoBeitragPA.Size = new System.Drawing.Size(120, 22);
            this.neBruttoBeitragPA.TabIndex = 15;
            this.neBruttoBeitragPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragPA.TabStop = false;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(3, 151);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(120, 22);
            this.label10.TabIndex = 8;
            this.label10.Text = "= Nettobeitrag";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(3, 123);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(150, 22);
            this.label11.TabIndex = 7;
            this.label11.Text = "abzgl. Steuerersparnis";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(3, 67);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(120, 22);
            this.label12.TabIndex = 5;
            this.label12.Text = "abzgl. Zulagen";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(3, 95);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(120, 22);
            this.label13.TabIndex = 6;
            this.label13.Text = "= Eigenbeitrag";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(3, 39);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(120, 22);
            this.label14.TabIndex = 4;
            this.label14.Text = "Bruttobeitrag";
            // 
            // pnlBeitragssituationInteressent
            // 
            // 
            // pnlBeitragssituationInteressent.ClientArea
            // 
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.panel3);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label4);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label5);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.neNettobeitragVI);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label8);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.neSteuerersparnisVI);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label7);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.neEigenbeitragVI);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label6);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.neZulageVI);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.label9);
            this.pnlBeitragssituationInteressent.ClientArea.Controls.Add(this.neBruttoBeitragVI);
            this.pnlBeitragssituationInteressent.Location = new System.Drawing.Point(12, 22);
            this.pnlBeitragssituationInteressent.Name = "pnlBeitragssituationInteressent";
            this.pnlBeitragssituationInteressent.Size = new System.Drawing.Size(355, 177);
            this.pnlBeitragssituationInteressent.TabIndex = 1;
            // 
            // pnlBeitragssituationPartner
            // 
            this.pnlBeitragssituationPartner.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            // 
            // pnlBeitragssituationPartner.ClientArea
            // 
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.neNettobeitragPA);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.label14);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.neSteuerersparnisPA);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.label13);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.neEigenbeitragPA);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.label12);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.neZulagePA);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.label11);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.neBruttoBeitragPA);
            this.pnlBeitragssituationPartner.ClientArea.Controls.Add(this.label10);
            this.pnlBeitragssituationPartner.Location = new System.Drawing.Point(12, 22);
            this.pnlBeitragssituationPartner.Name = "pnlBeitragssituationPartner";
            this.pnlBeitragssituationPartner.Size = new System.Drawing.Size(355, 177);
            this.pnlBeitragssituationPartner.TabIndex = 33;
            // 
            // grpBerechnungsvorgabenVI
            // 
            this.grpBerechnungsvorgabenVI.Controls.Add(this.pnlVorgabenInteressent);
            this.grpBerechnungsvorgabenVI.Location = new System.Drawing.Point(10, 38);
            this.grpBerechnungsvorgabenVI.Name = "grpBerechnungsvorgabenVI";
            this.grpBerechnungsvorgabenVI.Size = new System.Drawing.Size(373, 115);
            this.grpBerechnungsvorgabenVI.TabIndex = 0;
            this.grpBerechnungsvorgabenVI.TabStop = false;
            this.grpBerechnungsvorgabenVI.Text = "Berechnungsvorgaben - Interessent";
            // 
            // grpBeitragssituationVI
            // 
            this.grpBeitragssituationVI.Controls.Add(this.pnlBeitragssituationInteressent);
            this.grpBeitragssituationVI.Location = new System.Drawing.Point(10, 161);
            this.grpBeitragssituationVI.Name = "grpBeitragssituationVI";
            this.grpBeitragssituationVI.Size = new System.Drawing.Size(373, 213);
            this.grpBeitragssituationVI.TabIndex = 1;
            this.grpBeitragssituationVI.TabStop = false;
            this.grpBeitragssituationVI.Text = "Beitragssituation im aktuellen Jahr - Interessent";
            // 
            // grpBerechnungsvorgabenPA
            // 
            this.grpBerechnungsvorgabenPA.Controls.Add(this.pnlVorgabenPartner);
            this.grpBerechnungsvorgabenPA.Location = new System.Drawing.Point(396, 38);
            this.grpBerechnungsvorgabenPA.Name = "grpBerechnungsvorgabenPA";
            this.grpBerechnungsvorgabenPA.Size = new System.Drawing.Size(373, 115);
            this.grpBerechnungsvorgabenPA.TabIndex = 2;
            this.grpBerechnungsvorgabenPA.TabStop = false;
            this.grpBerechnungsvorgabenPA.Text = "Berechnungsvorgaben - Partner";
            // 
            // grpBeitragssituationPA
            // 
            this.grpBeitragssituationPA.Controls.Add(this.pnlBeitragssituationPartner);
            this.grpBeitragssituationPA.Location = new System.Drawing.Point(396, 161);
            this.grpBeitragssituationPA.Name = "grpBeitragssituationPA";
            this.grpBeitragssituationPA.Size = new System.Drawing.Size(373, 213);
            this.grpBeitragssituationPA.TabIndex = 3;
            this.grpBeitragssituationPA.TabStop = false;
            this.grpBeitragssituationPA.Text = "Beitragssituation im aktuellen Jahr - Partner";
            // 
            // ErfassungRiester
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(777, 414);
            this.Controls.Add(this.grpBerechnungsvorgabenVI);
            this.Controls.Add(this.grpBeitragssituationVI);
            this.Controls.Add(this.grpBerechnungsvorgabenPA);
            this.Controls.Add(this.grpBeitragssituationPA);
            this.Name = "ErfassungRiester";
            this.Text = "Erfassung Beitrag";
            this.Titel = "Riester-Rente";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ErfassungRiester_FormClosing);
            this.Controls.SetChildIndex(this.grpBeitragssituationPA, 0);
            this.Controls.SetChildIndex(this.grpBerechnungsvorgabenPA, 0);
            this.Controls.SetChildIndex(this.grpBeitragssituationVI, 0);
            this.Controls.SetChildIndex(this.grpBerechnungsvorgabenVI, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlVorgabenInteressent.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsVarianteVI)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitragVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenbeitragVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZulageVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragVI)).EndInit();
            this.pnlVorgabenPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsVariantePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerersparnisPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenbeitragPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZulagePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPA)).EndInit();
            this.pnlBeitragssituationInteressent.ResumeLayout(false);
            this.pnlBeitragssituationPartner.ResumeLayout(false);
            this.grpBerechnungsvorgabenVI.ResumeLayout(false);
            this.grpBeitragssituationVI.ResumeLayout(false);
            this.grpBerechnungsvorgabenPA.ResumeLayout(false);
            this.grpBeitragssituationPA.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel pnlVorgabenInteressent;
        private System.Windows.Forms.RadioButton rdbBeitragProJahr;
        private System.Windows.Forms.RadioButton rdbBeitragProMonat;
        private System.Windows.Forms.RadioButton rdbZulageVI;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cmbBeitragsVarianteVI;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neNettobeitragVI;
        private Common_UI.Components.Input.CurrencyInput neSteuerersparnisVI;
        private Common_UI.Components.Input.CurrencyInput neEigenbeitragVI;
        private Common_UI.Components.Input.CurrencyInput neZulageVI;
        private Common_UI.Components.Input.CurrencyInput neBruttoBeitragVI;
        private Infragistics.Win.Misc.UltraPanel pnlVorgabenPartner;
        private Common_UI.Components.Input.CurrencyInput neNettobeitragPA;
        private Common_UI.Components.Input.CurrencyInput neSteuerersparnisPA;
        private Common_UI.Components.Input.CurrencyInput neEigenbeitragPA;
        private Common_UI.Components.Input.CurrencyInput neZulagePA;
        private Common_UI.Components.Input.CurrencyInput neBruttoBeitragPA;
        private System.Windows.Forms.RadioButton rdbZulagePA;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cmbBeitragsVariantePA;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragssituationInteressent;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragssituationPartner;
        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgabenVI;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitragssituationVI;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cmbProduktVariante;
        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgabenPA;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitragssituationPA;
        public Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        private System.Windows.Forms.BindingSource bindingBeitragsVarianteVI;
        private System.Windows.Forms.BindingSource bindingBeitragsVariantePA;
    }
}
