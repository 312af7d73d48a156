namespace DrateMex.ASTCustom
{
    partial class Empfehlung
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.components = new System.ComponentModel.Container();
            this.grpVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlAuszahlung = new Infragistics.Win.Misc.UltraPanel();
            this.cbAuszahlung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuszahlung = new System.Windows.Forms.BindingSource(this.components);
            this.lblAuszahlung = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktlinie = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktlinie = new System.Windows.Forms.BindingSource(this.components);
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.calcInflation = new Common_UI.ButtonControls.CalcButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoWirkungsgrad = new Common_UI.ButtonControls.InfoButton();
            this.pnlHoechstbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.btnHoechstbeitragBasisrente = new Common_UI.ButtonControls.DetailButton();
            this.lblHoechstbeitragBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.neHoechstbeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.cbProduktauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktauswahl = new System.Windows.Forms.BindingSource(this.components);
            this.cbRentenprodukt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingRentenprodukt = new System.Windows.Forms.BindingSource(this.components);
            this.lblProduktvergleich = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenprodukt = new Infragistics.Win.Misc.UltraLabel();
            this.btnErfassungFondswechsel = new Common_UI.ButtonControls.CalcButton();
            this.cbAnzahlfondswechsel = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblAnzahlFondswechsel = new Infragistics.Win.Misc.UltraLabel();
            this.grpDetailinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailButtonGNRIllustration = new Common_UI.ButtonControls.DetailButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBreakEven = new Common_UI.ButtonControls.DetailButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailanalysen = new Common_UI.ButtonControls.DetailButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.tChart1 = new Steema.TeeChart.TChart();
            this.produktvergleichASt_CL1 = new DrateMex.ASTCustom.ProduktvergleichASt_CL();
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).BeginInit();
            this.grpVorgaben.SuspendLayout();
            this.pnlAuszahlung.ClientArea.SuspendLayout();
            this.pnlAuszahlung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAuszahlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuszahlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            this.pnlHoechstbeitrag.ClientArea.SuspendLayout();
            this.pnlHoechstbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenprodukt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRentenprodukt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlfondswechsel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).BeginInit();
            this.grpDetailinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpVorgaben
            // 
            this.grpVorgaben.Controls.Add(this.pnlAuszahlung);
            this.grpVorgaben.Controls.Add(this.cbProduktlinie);
            this.grpVorgaben.Controls.Add(this.label4);
            this.grpVorgaben.Controls.Add(this.cbWertentwicklung);
            this.grpVorgaben.Controls.Add(this.calcInflation);
            this.grpVorgaben.Controls.Add(this.infoButton1);
            this.grpVorgaben.Controls.Add(this.label3);
            this.grpVorgaben.Controls.Add(this.btnInfoWirkungsgrad);
            this.grpVorgaben.Controls.Add(this.pnlHoechstbeitrag);
            this.grpVorgaben.Controls.Add(this.cbProduktauswahl);
            this.grpVorgaben.Controls.Add(this.cbRentenprodukt);
            this.grpVorgaben.Controls.Add(this.lblProduktvergleich);
            this.grpVorgaben.Controls.Add(this.lblRentenprodukt);
            this.grpVorgaben.Controls.Add(this.btnErfassungFondswechsel);
            this.grpVorgaben.Controls.Add(this.cbAnzahlfondswechsel);
            this.grpVorgaben.Controls.Add(this.lblAnzahlFondswechsel);
            this.grpVorgaben.Location = new System.Drawing.Point(22, 7);
            this.grpVorgaben.Name = "grpVorgaben";
            this.grpVorgaben.Size = new System.Drawing.Size(763, 103);
            this.grpVorgaben.TabIndex = 37;
            this.grpVorgaben.Text = "Berechnungsvorgaben";
            // 
            // pnlAuszahlung
            // 
            // 
            // pnlAuszahlung.ClientArea
            // 
            this.pnlAuszahlung.ClientArea.Controls.Add(this.cbAuszahlung);
            this.pnlAuszahlung.ClientArea.Controls.Add(this.lblAuszahlung);
            this.pnlAuszahlung.Location = new System.Drawing.Point(428, 47);
            this.pnlAuszahlung.Margin = new System.Windows.Forms.Padding(0);
            this.pnlAuszahlung.Name = "pnlAuszahlung";
            this.pnlAuszahlung.Size = new System.Drawing.Size(330, 23);
            this.pnlAuszahlung.TabIndex = 5;
            // 
            // cbAuszahlung
            // 
            this.cbAuszahlung.DataSource = this.bindingAuszahlung;
            this.cbAuszahlung.DisplayMember = "Value";
            this.cbAuszahlung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAuszahlung.Location = new System.Drawing.Point(230, 0);
            this.cbAuszahlung.Name = "cbAuszahlung";
            this.cbAuszahlung.Size = new System.Drawing.Size(98, 21);
            this.cbAuszahlung.TabIndex = 6;
            this.cbAuszahlung.ValueMember = "Key";
            this.cbAuszahlung.ValueChanged += new System.EventHandler(this.cbAuszahlung_SelectedIndexChanged);
            // 
            // bindingAuszahlung
            // 
            this.bindingAuszahlung.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblAuszahlung
            // 
            this.lblAuszahlung.Location = new System.Drawing.Point(0, 0);
            this.lblAuszahlung.Name = "lblAuszahlung";
            this.lblAuszahlung.Size = new System.Drawing.Size(164, 23);
            this.lblAuszahlung.TabIndex = 5;
            this.lblAuszahlung.Text = "Auszahlung private Rente";
            // 
            // cbProduktlinie
            // 
            this.cbProduktlinie.DataSource = this.bindingProduktlinie;
            this.cbProduktlinie.DisplayMember = "Value";
            this.cbProduktlinie.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktlinie.Location = new System.Drawing.Point(204, 21);
            this.cbProduktlinie.Name = "cbProduktlinie";
            this.cbProduktlinie.Size = new System.Drawing.Size(211, 21);
            this.cbProduktlinie.TabIndex = 1;
            this.cbProduktlinie.ValueMember = "Key";
            this.cbProduktlinie.ValueChanged += new System.EventHandler(this.cbProduktlinie_SelectedIndexChanged);
            // 
            // bindingProduktlinie
            // 
            this.bindingProduktlinie.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 19);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(188, 23);
            this.label4.TabIndex = 320;
            this.label4.Text = "Auswahl Produktlinie";
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbWertentwicklung.Location = new System.Drawing.Point(658, 19);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(98, 21);
            this.cbWertentwicklung.TabIndex = 4;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWeretentwicklung_SelectedIndexChanged);
            // 
            // calcInflation
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Appearance = appearance1;
            this.calcInflation.BackColorInternal = System.Drawing.Color.Blue;
            this.calcInflation.ForeColor = System.Drawing.Color.Blue;
            this.calcInflation.Location = new System.Drawing.Point(204, 76);
            this.calcInflation.Name = "calcInflation";
            this.calcInflation.Size = new System.Drawing.Size(22, 22);
            this.calcInflation.TabIndex = 311;
            this.calcInflation.TabStop = false;
            this.calcInflation.Tag = "calcButton";
            this.calcInflation.Click += new System.EventHandler(this.calcInflation_Click);
            // 
            // infoButton1
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance2;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(629, 19);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 317;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(428, 19);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(187, 23);
            this.label3.TabIndex = 318;
            this.label3.Text = "angenommene Wertentwicklung";
            // 
            // btnInfoWirkungsgrad
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.Appearance = appearance3;
            this.btnInfoWirkungsgrad.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.ForeColor = System.Drawing.Color.Red;
            this.btnInfoWirkungsgrad.Location = new System.Drawing.Point(179, 76);
            this.btnInfoWirkungsgrad.Name = "btnInfoWirkungsgrad";
            this.btnInfoWirkungsgrad.Size = new System.Drawing.Size(22, 22);
            this.btnInfoWirkungsgrad.TabIndex = 310;
            this.btnInfoWirkungsgrad.TabStop = false;
            this.btnInfoWirkungsgrad.Tag = "infoButton";
            this.btnInfoWirkungsgrad.Click += new System.EventHandler(this.btnInfoWirkungsgrad_Click);
            // 
            // pnlHoechstbeitrag
            // 
            // 
            // pnlHoechstbeitrag.ClientArea
            // 
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.btnHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.lblHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.ClientArea.Controls.Add(this.neHoechstbeitragBasisrente);
            this.pnlHoechstbeitrag.Location = new System.Drawing.Point(428, 48);
            this.pnlHoechstbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.pnlHoechstbeitrag.Name = "pnlHoechstbeitrag";
            this.pnlHoechstbeitrag.Size = new System.Drawing.Size(326, 22);
            this.pnlHoechstbeitrag.TabIndex = 298;
            // 
            // btnHoechstbeitragBasisrente
            // 
            this.btnHoechstbeitragBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance4.BackColor = System.Drawing.Color.Green;
            appearance4.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitragBasisrente.Appearance = appearance4;
            this.btnHoechstbeitragBasisrente.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnHoechstbeitragBasisrente.ForeColor = System.Drawing.SystemColors.Control;
            appearance5.BackColor = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.HotTrackAppearance = appearance5;
            this.btnHoechstbeitragBasisrente.Location = new System.Drawing.Point(328, 0);
            this.btnHoechstbeitragBasisrente.Name = "btnHoechstbeitragBasisrente";
            appearance6.BackColor = System.Drawing.Color.Transparent;
            this.btnHoechstbeitragBasisrente.PressedAppearance = appearance6;
            this.btnHoechstbeitragBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnHoechstbeitragBasisrente.TabIndex = 295;
            this.btnHoechstbeitragBasisrente.TabStop = false;
            this.btnHoechstbeitragBasisrente.Tag = "detailButton";
            this.btnHoechstbeitragBasisrente.Click += new System.EventHandler(this.btnHoechstbeitragBasisrente_Click);
            // 
            // lblHoechstbeitragBasisrente
            // 
            this.lblHoechstbeitragBasisrente.Location = new System.Drawing.Point(0, 0);
            this.lblHoechstbeitragBasisrente.Name = "lblHoechstbeitragBasisrente";
            this.lblHoechstbeitragBasisrente.Size = new System.Drawing.Size(204, 22);
            this.lblHoechstbeitragBasisrente.TabIndex = 4;
            this.lblHoechstbeitragBasisrente.Text = "Höchstbeitrag Basisrente <varJahr>";
            // 
            // neHoechstbeitragBasisrente
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHoechstbeitragBasisrente.Appearance = appearance12;
            this.neHoechstbeitragBasisrente.AutoSize = false;
            this.neHoechstbeitragBasisrente.Location = new System.Drawing.Point(228, 0);
            this.neHoechstbeitragBasisrente.Name = "neHoechstbeitragBasisrente";
            this.neHoechstbeitragBasisrente.PromptChar = ' ';
            this.neHoechstbeitragBasisrente.ReadOnly = true;
            this.neHoechstbeitragBasisrente.Size = new System.Drawing.Size(98, 20);
            this.neHoechstbeitragBasisrente.TabIndex = 5;
            this.neHoechstbeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHoechstbeitragBasisrente.TabStop = false;
            // 
            // cbProduktauswahl
            // 
            this.cbProduktauswahl.DataSource = this.bindingProduktauswahl;
            this.cbProduktauswahl.DisplayMember = "Value";
            this.cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktauswahl.Location = new System.Drawing.Point(229, 76);
            this.cbProduktauswahl.Name = "cbProduktauswahl";
            this.cbProduktauswahl.Size = new System.Drawing.Size(186, 21);
            this.cbProduktauswahl.TabIndex = 3;
            this.cbProduktauswahl.ValueMember = "Key";
            this.cbProduktauswahl.ValueChanged += new System.EventHandler(this.cbProduktauswahl_SelectedIndexChanged);
            // 
            // bindingProduktauswahl
            // 
            this.bindingProduktauswahl.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbRentenprodukt
            // 
            this.cbRentenprodukt.DataSource = this.bindingRentenprodukt;
            this.cbRentenprodukt.DisplayMember = "Value";
            this.cbRentenprodukt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenprodukt.Location = new System.Drawing.Point(204, 48);
            this.cbRentenprodukt.Name = "cbRentenprodukt";
            this.cbRentenprodukt.Size = new System.Drawing.Size(211, 21);
            this.cbRentenprodukt.TabIndex = 2;
            this.cbRentenprodukt.ValueMember = "Key";
            this.cbRentenprodukt.ValueChanged += new System.EventHandler(this.cbRentenprodukt_SelectedIndexChanged);
            // 
            // bindingRentenprodukt
            // 
            this.bindingRentenprodukt.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblProduktvergleich
            // 
            this.lblProduktvergleich.Location = new System.Drawing.Point(10, 76);
            this.lblProduktvergleich.Name = "lblProduktvergleich";
            this.lblProduktvergleich.Size = new System.Drawing.Size(164, 23);
            this.lblProduktvergleich.TabIndex = 301;
            this.lblProduktvergleich.Text = "Produktvergleich mittels";
            // 
            // lblRentenprodukt
            // 
            this.lblRentenprodukt.Location = new System.Drawing.Point(10, 48);
            this.lblRentenprodukt.Name = "lblRentenprodukt";
            this.lblRentenprodukt.Size = new System.Drawing.Size(188, 23);
            this.lblRentenprodukt.TabIndex = 0;
            this.lblRentenprodukt.Text = "betrachtete Rentenversicherung";
            // 
            // btnErfassungFondswechsel
            // 
            appearance7.BackColor = System.Drawing.Color.Blue;
            appearance7.ForeColor = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.Appearance = appearance7;
            this.btnErfassungFondswechsel.BackColorInternal = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.ForeColor = System.Drawing.Color.Blue;
            this.btnErfassungFondswechsel.Location = new System.Drawing.Point(629, 76);
            this.btnErfassungFondswechsel.Name = "btnErfassungFondswechsel";
            this.btnErfassungFondswechsel.Size = new System.Drawing.Size(22, 22);
            this.btnErfassungFondswechsel.TabIndex = 309;
            this.btnErfassungFondswechsel.TabStop = false;
            this.btnErfassungFondswechsel.Tag = "calcButton";
            this.btnErfassungFondswechsel.Click += new System.EventHandler(this.btnErfassungFondswechsel_Click);
            // 
            // cbAnzahlfondswechsel
            // 
            this.cbAnzahlfondswechsel.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnzahlfondswechsel.Location = new System.Drawing.Point(658, 76);
            this.cbAnzahlfondswechsel.Name = "cbAnzahlfondswechsel";
            this.cbAnzahlfondswechsel.Size = new System.Drawing.Size(98, 21);
            this.cbAnzahlfondswechsel.TabIndex = 7;
            this.cbAnzahlfondswechsel.ValueChanged += new System.EventHandler(this.cbAnzahlfondswechsel_SelectedIndexChanged);
            // 
            // lblAnzahlFondswechsel
            // 
            this.lblAnzahlFondswechsel.Location = new System.Drawing.Point(428, 76);
            this.lblAnzahlFondswechsel.Name = "lblAnzahlFondswechsel";
            this.lblAnzahlFondswechsel.Size = new System.Drawing.Size(157, 23);
            this.lblAnzahlFondswechsel.TabIndex = 296;
            this.lblAnzahlFondswechsel.Text = "Anzahl der Fondswechsel";
            // 
            // grpDetailinformationen
            // 
            this.grpDetailinformationen.Controls.Add(this.detailButtonGNRIllustration);
            this.grpDetailinformationen.Controls.Add(this.ultraLabel1);
            this.grpDetailinformationen.Controls.Add(this.btnBreakEven);
            this.grpDetailinformationen.Controls.Add(this.label1);
            this.grpDetailinformationen.Controls.Add(this.btnDetailanalysen);
            this.grpDetailinformationen.Controls.Add(this.label2);
            this.grpDetailinformationen.Location = new System.Drawing.Point(22, 444);
            this.grpDetailinformationen.Name = "grpDetailinformationen";
            this.grpDetailinformationen.Size = new System.Drawing.Size(763, 108);
            this.grpDetailinformationen.TabIndex = 39;
            this.grpDetailinformationen.Text = "Detailanalysen";
            // 
            // detailButtonGNRIllustration
            // 
            appearance8.BackColor = System.Drawing.Color.Green;
            appearance8.ForeColor = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.Appearance = appearance8;
            this.detailButtonGNRIllustration.BackColorInternal = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.ForeColor = System.Drawing.Color.Green;
            this.detailButtonGNRIllustration.Location = new System.Drawing.Point(579, 73);
            this.detailButtonGNRIllustration.Name = "detailButtonGNRIllustration";
            this.detailButtonGNRIllustration.Size = new System.Drawing.Size(174, 25);
            this.detailButtonGNRIllustration.TabIndex = 7;
            this.detailButtonGNRIllustration.TabStop = false;
            this.detailButtonGNRIllustration.Tag = "detailButtonBig";
            this.detailButtonGNRIllustration.Text = "Berechnungsvorschlag";
            this.detailButtonGNRIllustration.Click += new System.EventHandler(this.detailButtonGNRIllustration_Click);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(10, 73);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(563, 25);
            this.ultraLabel1.TabIndex = 6;
            this.ultraLabel1.Text = "Unverbindlicher Berechnungsvorschlag des GENERATION basic plus mit Nettowertentwic" +
                "klungen.";
            // 
            // btnBreakEven
            // 
            appearance9.BackColor = System.Drawing.Color.Green;
            appearance9.ForeColor = System.Drawing.Color.Green;
            this.btnBreakEven.Appearance = appearance9;
            this.btnBreakEven.BackColorInternal = System.Drawing.Color.White;
            this.btnBreakEven.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnBreakEven.ForeColor = System.Drawing.Color.Green;
            this.btnBreakEven.Location = new System.Drawing.Point(579, 44);
            this.btnBreakEven.Name = "btnBreakEven";
            this.btnBreakEven.Size = new System.Drawing.Size(174, 25);
            this.btnBreakEven.TabIndex = 3;
            this.btnBreakEven.TabStop = false;
            this.btnBreakEven.Tag = "detailButtonBig";
            this.btnBreakEven.Text = "Break-Even-Alter";
            this.btnBreakEven.Click += new System.EventHandler(this.btnBreakEven_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 44);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(546, 25);
            this.label1.TabIndex = 2;
            this.label1.Text = "Welches Alter müssen Sie erreichen, damit die Rentenversicherung die Fondslösung " +
                "übertrifft?";
            // 
            // btnDetailanalysen
            // 
            appearance10.BackColor = System.Drawing.Color.Green;
            appearance10.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Appearance = appearance10;
            this.btnDetailanalysen.BackColorInternal = System.Drawing.Color.White;
            this.btnDetailanalysen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnDetailanalysen.ForeColor = System.Drawing.Color.Green;
            this.btnDetailanalysen.Location = new System.Drawing.Point(579, 15);
            this.btnDetailanalysen.Name = "btnDetailanalysen";
            this.btnDetailanalysen.Size = new System.Drawing.Size(174, 25);
            this.btnDetailanalysen.TabIndex = 1;
            this.btnDetailanalysen.TabStop = false;
            this.btnDetailanalysen.Tag = "detailButtonBig";
            this.btnDetailanalysen.Text = "Produktanalysen";
            this.btnDetailanalysen.Click += new System.EventHandler(this.btnDetailanalysen_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 15);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(504, 25);
            this.label2.TabIndex = 0;
            this.label2.Text = "Weitere Informationen zu den Vorsorge-Produkten finden Sie in den Produktanalysen" +
                "";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.tChart1);
            this.groupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.groupBox1.Location = new System.Drawing.Point(22, 218);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(763, 223);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.Text = "Wertentwicklung nach Steuer";
            // 
            // tChart1
            // 
            this.tChart1.Aspect.ElevationFloat = 345D;
            this.tChart1.Aspect.RotationFloat = 345D;
            this.tChart1.Axes.Bottom.Automatic = true;
            this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChart1.Axes.Depth.Automatic = true;
            this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
            this.tChart1.Axes.DepthTop.Automatic = true;
            this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChart1.Axes.Left.Automatic = true;
            this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Left.Grid.ZPosition = 0D;
            this.tChart1.Axes.Right.Automatic = true;
            this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Right.Grid.ZPosition = 0D;
            this.tChart1.Axes.Top.Automatic = true;
            this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Top.Grid.ZPosition = 0D;
            this.tChart1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
            this.tChart1.Legend.Shadow.Visible = true;
            this.tChart1.Legend.Title.Font.Bold = true;
            this.tChart1.Legend.Title.Pen.Visible = false;
            this.tChart1.Location = new System.Drawing.Point(3, 19);
            this.tChart1.Name = "tChart1";
            this.tChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.tChart1.Size = new System.Drawing.Size(754, 198);
            this.tChart1.TabIndex = 0;
            this.tChart1.TabStop = false;
            this.tChart1.Walls.Back.AutoHide = false;
            this.tChart1.Walls.Bottom.AutoHide = false;
            this.tChart1.Walls.Left.AutoHide = false;
            this.tChart1.Walls.Right.AutoHide = false;
            // 
            // produktvergleichASt_CL1
            // 
            this.produktvergleichASt_CL1.Location = new System.Drawing.Point(29, 116);
            this.produktvergleichASt_CL1.Name = "produktvergleichASt_CL1";
            this.produktvergleichASt_CL1.ShowSteuerersparnis = true;
            this.produktvergleichASt_CL1.Size = new System.Drawing.Size(753, 106);
            this.produktvergleichASt_CL1.Style = null;
            this.produktvergleichASt_CL1.TabIndex = 40;
            this.produktvergleichASt_CL1.TabStop = false;
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.produktvergleichASt_CL1);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpDetailinformationen);
            this.Controls.Add(this.grpVorgaben);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(1214, 613);
            this.Tag = "";
            ((System.ComponentModel.ISupportInitialize)(this.grpVorgaben)).EndInit();
            this.grpVorgaben.ResumeLayout(false);
            this.grpVorgaben.PerformLayout();
            this.pnlAuszahlung.ClientArea.ResumeLayout(false);
            this.pnlAuszahlung.ClientArea.PerformLayout();
            this.pnlAuszahlung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbAuszahlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuszahlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktlinie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktlinie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            this.pnlHoechstbeitrag.ClientArea.ResumeLayout(false);
            this.pnlHoechstbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstbeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenprodukt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingRentenprodukt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnzahlfondswechsel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).EndInit();
            this.grpDetailinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Common_UI.ButtonControls.DetailButton btnDetailanalysen;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenprodukt;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragBasisrente;
        private Infragistics.Win.Misc.UltraLabel lblHoechstbeitragBasisrente;
        public Common_UI.ButtonControls.DetailButton btnHoechstbeitragBasisrente;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAuszahlung;
        private Infragistics.Win.Misc.UltraLabel lblAuszahlung;
        protected Common_UI.ButtonControls.DetailButton btnBreakEven;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Infragistics.Win.Misc.UltraPanel pnlAuszahlung;
        protected Infragistics.Win.Misc.UltraGroupBox grpVorgaben;
        protected Infragistics.Win.Misc.UltraLabel lblAnzahlFondswechsel;
        public Infragistics.Win.Misc.UltraLabel lblRentenprodukt;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnzahlfondswechsel;
        protected Infragistics.Win.Misc.UltraGroupBox grpDetailinformationen;
        protected Infragistics.Win.Misc.UltraPanel pnlHoechstbeitrag;
        public Infragistics.Win.Misc.UltraGroupBox groupBox1;
        public Steema.TeeChart.TChart tChart1;
        private ProduktvergleichASt_CL produktvergleichASt_CL1;
        private Common_UI.ButtonControls.CalcButton btnErfassungFondswechsel;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbWertentwicklung;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label3;
        private System.Windows.Forms.BindingSource bindingRentenprodukt;
        private System.Windows.Forms.BindingSource bindingAuszahlung;
        private System.Windows.Forms.BindingSource bindingProduktauswahl;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktlinie;
        private Infragistics.Win.Misc.UltraLabel label4;
        private System.Windows.Forms.BindingSource bindingProduktlinie;
        public Infragistics.Win.Misc.UltraLabel lblProduktvergleich;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahl;
        private Common_UI.ButtonControls.InfoButton btnInfoWirkungsgrad;
        protected Common_UI.ButtonControls.CalcButton calcInflation;
        private Common_UI.ButtonControls.DetailButton detailButtonGNRIllustration;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
    }
}
