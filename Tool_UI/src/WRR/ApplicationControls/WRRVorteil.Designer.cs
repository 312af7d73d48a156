namespace Tool_UI.WRR.ApplicationControls
{
    partial class WRRVorteil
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
            this.components = new System.ComponentModel.Container();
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
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            this.grpBerechnungsVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlRiesterRentenVertrag = new Infragistics.Win.Misc.UltraPanel();
            this.infoVertragsart = new Common_UI.ButtonControls.InfoButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbVertragsart = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingVertragsart = new System.Windows.Forms.BindingSource(this.components);
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktvariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingProduktvariante = new System.Windows.Forms.BindingSource(this.components);
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnspardauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblAnsparphase = new Infragistics.Win.Misc.UltraLabel();
            this.btnBeitragsErfassung = new Common_UI.ButtonControls.CalcButton();
            this.lblBeitragserfassung = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.naWohnRiesterHoechstbetrag = new Common_UI.Components.Input.CurrencyInput();
            this.grpWohnRiesterVorteil = new Infragistics.Win.Misc.UltraGroupBox();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlOhneRiester = new Infragistics.Win.Misc.UltraPanel();
            this.pcbOhneWohnRiester = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.detailAnalyseOhneWohnRiester = new Common_UI.ButtonControls.DetailButton();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.detailOhneWohnRiester = new Common_UI.ButtonControls.DetailButton();
            this.naFinanzierungsaufwandOhneWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naRiesterFoerderungOhneWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naRiesterBesteuerungOhneWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naWohnRiesterVorteilOhneWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.lblOhneWohnRiester = new Infragistics.Win.Misc.UltraLabel();
            this.pnlMitRiester = new Infragistics.Win.Misc.UltraPanel();
            this.detailFoederungMitWohnRiester = new Common_UI.ButtonControls.DetailButton();
            this.pcbMitWohnRiester = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.detailAnalyseMitWohnRiester = new Common_UI.ButtonControls.DetailButton();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.detailMitWohnRiester = new Common_UI.ButtonControls.DetailButton();
            this.lblMitWohnRiester = new Infragistics.Win.Misc.UltraLabel();
            this.naRiesterBesteuerungMitWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naFinanzierungsaufwandMitWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naRiesterFoerderungMitWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.naWohnRiesterVorteilMitWohnRiester = new Common_UI.Components.Input.CurrencyInput();
            this.pnlRiestervertrag = new Infragistics.Win.Misc.UltraPanel();
            this.detailFoerderungRiester = new Common_UI.ButtonControls.DetailButton();
            this.pcbRiesterVertrag = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.detailAnalyseRiesterVertrag = new Common_UI.ButtonControls.DetailButton();
            this.panel8 = new Infragistics.Win.Misc.UltraPanel();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.detailRiesterVertrag = new Common_UI.ButtonControls.DetailButton();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.naFinanzierungsaufwandRiesterVertrag = new Common_UI.Components.Input.CurrencyInput();
            this.naWohnRiesterVorteilRiesterVertrag = new Common_UI.Components.Input.CurrencyInput();
            this.naRiesterFoerderungRiesterVertrag = new Common_UI.Components.Input.CurrencyInput();
            this.naRiesterBesteuerungRiesterVertrag = new Common_UI.Components.Input.CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).BeginInit();
            this.grpBerechnungsVorgaben.SuspendLayout();
            this.pnlRiesterRentenVertrag.ClientArea.SuspendLayout();
            this.pnlRiesterRentenVertrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbVertragsart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVertragsart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnspardauer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterHoechstbetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpWohnRiesterVorteil)).BeginInit();
            this.grpWohnRiesterVorteil.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.pnlOhneRiester.ClientArea.SuspendLayout();
            this.pnlOhneRiester.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandOhneWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungOhneWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungOhneWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilOhneWohnRiester)).BeginInit();
            this.pnlMitRiester.ClientArea.SuspendLayout();
            this.pnlMitRiester.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungMitWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandMitWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungMitWohnRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilMitWohnRiester)).BeginInit();
            this.pnlRiestervertrag.ClientArea.SuspendLayout();
            this.pnlRiestervertrag.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandRiesterVertrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilRiesterVertrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungRiesterVertrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungRiesterVertrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBerechnungsVorgaben
            // 
            this.grpBerechnungsVorgaben.Controls.Add(this.pnlRiesterRentenVertrag);
            this.grpBerechnungsVorgaben.Controls.Add(this.lblJahre);
            this.grpBerechnungsVorgaben.Controls.Add(this.cbAnspardauer);
            this.grpBerechnungsVorgaben.Controls.Add(this.lblAnsparphase);
            this.grpBerechnungsVorgaben.Controls.Add(this.btnBeitragsErfassung);
            this.grpBerechnungsVorgaben.Controls.Add(this.lblBeitragserfassung);
            this.grpBerechnungsVorgaben.Controls.Add(this.label3);
            this.grpBerechnungsVorgaben.Controls.Add(this.naWohnRiesterHoechstbetrag);
            this.grpBerechnungsVorgaben.Location = new System.Drawing.Point(13, 12);
            this.grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
            this.grpBerechnungsVorgaben.Size = new System.Drawing.Size(793, 111);
            this.grpBerechnungsVorgaben.TabIndex = 0;
            this.grpBerechnungsVorgaben.Text = "Berechnungsvorgaben";
            // 
            // pnlRiesterRentenVertrag
            // 
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.infoVertragsart);
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.label2);
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.cbVertragsart);
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.label4);
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.label5);
            this.pnlRiesterRentenVertrag.ClientArea.Controls.Add(this.cbProduktvariante);
            this.pnlRiesterRentenVertrag.Location = new System.Drawing.Point(423, 0);
            this.pnlRiesterRentenVertrag.Name = "pnlRiesterRentenVertrag";
            this.pnlRiesterRentenVertrag.Size = new System.Drawing.Size(367, 111);
            this.pnlRiesterRentenVertrag.TabIndex = 316;
            // 
            // infoVertragsart
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoVertragsart.Appearance = appearance1;
            this.infoVertragsart.BackColorInternal = System.Drawing.Color.Red;
            this.infoVertragsart.ForeColor = System.Drawing.Color.Red;
            this.infoVertragsart.Location = new System.Drawing.Point(158, 76);
            this.infoVertragsart.Name = "infoVertragsart";
            this.infoVertragsart.Size = new System.Drawing.Size(22, 23);
            this.infoVertragsart.TabIndex = 315;
            this.infoVertragsart.TabStop = false;
            this.infoVertragsart.Tag = "infoButton";
            this.infoVertragsart.Click += new System.EventHandler(this.infoVertragsart_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 19);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(298, 23);
            this.label2.TabIndex = 310;
            this.label2.Text = "Angaben zum Riester-Renten-Vertrag:";
            // 
            // cbVertragsart
            // 
            this.cbVertragsart.DataSource = this.bindingVertragsart;
            this.cbVertragsart.DisplayMember = "Value";
            this.cbVertragsart.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbVertragsart.Location = new System.Drawing.Point(185, 76);
            this.cbVertragsart.Name = "cbVertragsart";
            this.cbVertragsart.Size = new System.Drawing.Size(151, 22);
            this.cbVertragsart.TabIndex = 314;
            this.cbVertragsart.ValueMember = "Key";
            this.cbVertragsart.ValueChanged += new System.EventHandler(this.cbVertragsart_SelectedIndexChanged);
            // 
            // bindingVertragsart
            // 
            this.bindingVertragsart.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(0, 45);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(130, 23);
            this.label4.TabIndex = 311;
            this.label4.Text = "Produktvariante";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(1, 76);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(130, 23);
            this.label5.TabIndex = 312;
            this.label5.Text = "Vertragsart";
            // 
            // cbProduktvariante
            // 
            this.cbProduktvariante.DataSource = this.bindingProduktvariante;
            this.cbProduktvariante.DisplayMember = "Value";
            this.cbProduktvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProduktvariante.Location = new System.Drawing.Point(185, 45);
            this.cbProduktvariante.Name = "cbProduktvariante";
            this.cbProduktvariante.Size = new System.Drawing.Size(151, 22);
            this.cbProduktvariante.TabIndex = 313;
            this.cbProduktvariante.ValueMember = "Key";
            this.cbProduktvariante.ValueChanged += new System.EventHandler(this.cbProduktvariante_SelectedIndexChanged);
            // 
            // bindingProduktvariante
            // 
            this.bindingProduktvariante.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(304, 76);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(55, 23);
            this.lblJahre.TabIndex = 309;
            this.lblJahre.Text = "Jahre";
            // 
            // cbAnspardauer
            // 
            this.cbAnspardauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbAnspardauer.Location = new System.Drawing.Point(209, 76);
            this.cbAnspardauer.Name = "cbAnspardauer";
            this.cbAnspardauer.Size = new System.Drawing.Size(90, 22);
            this.cbAnspardauer.TabIndex = 308;
            this.cbAnspardauer.ValueChanged += new System.EventHandler(this.cbAnspardauer_SelectedIndexChanged);
            // 
            // lblAnsparphase
            // 
            this.lblAnsparphase.Location = new System.Drawing.Point(9, 76);
            this.lblAnsparphase.Name = "lblAnsparphase";
            this.lblAnsparphase.Size = new System.Drawing.Size(192, 23);
            this.lblAnsparphase.TabIndex = 303;
            this.lblAnsparphase.Text = "Ansparphase";
            // 
            // btnBeitragsErfassung
            // 
            appearance2.BackColor = System.Drawing.Color.Blue;
            appearance2.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Appearance = appearance2;
            this.btnBeitragsErfassung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.ForeColor = System.Drawing.Color.Blue;
            this.btnBeitragsErfassung.Location = new System.Drawing.Point(209, 45);
            this.btnBeitragsErfassung.Name = "btnBeitragsErfassung";
            this.btnBeitragsErfassung.Size = new System.Drawing.Size(143, 25);
            this.btnBeitragsErfassung.TabIndex = 298;
            this.btnBeitragsErfassung.TabStop = false;
            this.btnBeitragsErfassung.Tag = "calcButtonBig";
            this.btnBeitragsErfassung.Text = "Beitragsvorgabe";
            this.btnBeitragsErfassung.Click += new System.EventHandler(this.btnBeitragsErfassung_Click);
            // 
            // lblBeitragserfassung
            // 
            this.lblBeitragserfassung.Location = new System.Drawing.Point(9, 45);
            this.lblBeitragserfassung.Name = "lblBeitragserfassung";
            this.lblBeitragserfassung.Size = new System.Drawing.Size(192, 25);
            this.lblBeitragserfassung.TabIndex = 299;
            this.lblBeitragserfassung.Text = "Riester-Beiträge anpassen?";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(9, 19);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(192, 22);
            this.label3.TabIndex = 11;
            this.label3.Text = "Wohn-Riester-Höchstbeitrag";
            // 
            // naWohnRiesterHoechstbetrag
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWohnRiesterHoechstbetrag.Appearance = appearance3;
            this.naWohnRiesterHoechstbetrag.AutoSize = false;
            this.naWohnRiesterHoechstbetrag.Location = new System.Drawing.Point(209, 19);
            this.naWohnRiesterHoechstbetrag.Name = "naWohnRiesterHoechstbetrag";
            this.naWohnRiesterHoechstbetrag.PromptChar = ' ';
            this.naWohnRiesterHoechstbetrag.ReadOnly = true;
            this.naWohnRiesterHoechstbetrag.Size = new System.Drawing.Size(120, 22);
            this.naWohnRiesterHoechstbetrag.TabIndex = 4;
            this.naWohnRiesterHoechstbetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWohnRiesterHoechstbetrag.TabStop = false;
            // 
            // grpWohnRiesterVorteil
            // 
            this.grpWohnRiesterVorteil.Controls.Add(this.pictureBox1);
            this.grpWohnRiesterVorteil.Controls.Add(this.panel2);
            this.grpWohnRiesterVorteil.Controls.Add(this.panel1);
            this.grpWohnRiesterVorteil.Controls.Add(this.pnlOhneRiester);
            this.grpWohnRiesterVorteil.Controls.Add(this.pnlMitRiester);
            this.grpWohnRiesterVorteil.Controls.Add(this.pnlRiestervertrag);
            this.grpWohnRiesterVorteil.Controls.Add(this.label10);
            this.grpWohnRiesterVorteil.Controls.Add(this.label9);
            this.grpWohnRiesterVorteil.Controls.Add(this.label8);
            this.grpWohnRiesterVorteil.Controls.Add(this.label6);
            this.grpWohnRiesterVorteil.Location = new System.Drawing.Point(13, 135);
            this.grpWohnRiesterVorteil.Name = "grpWohnRiesterVorteil";
            this.grpWohnRiesterVorteil.Size = new System.Drawing.Size(793, 426);
            this.grpWohnRiesterVorteil.TabIndex = 1;
            this.grpWohnRiesterVorteil.Text = "Berechnung Wohn-Riester-Vorteil";
            // 
            // pictureBox1
            // 
            this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox1.Location = new System.Drawing.Point(369, 391);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(247, 32);
            this.pictureBox1.TabIndex = 35;
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(23, 160);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(192, 1);
            this.panel2.TabIndex = 34;
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(23, 95);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(192, 1);
            this.panel1.TabIndex = 33;
            // 
            // pnlOhneRiester
            // 
            this.pnlOhneRiester.ClientArea.Controls.Add(this.pcbOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.detailAnalyseOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.panel4);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.panel3);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.detailOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.naFinanzierungsaufwandOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.naRiesterFoerderungOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.naRiesterBesteuerungOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.naWohnRiesterVorteilOhneWohnRiester);
            this.pnlOhneRiester.ClientArea.Controls.Add(this.lblOhneWohnRiester);
            this.pnlOhneRiester.Location = new System.Drawing.Point(215, 16);
            this.pnlOhneRiester.Name = "pnlOhneRiester";
            this.pnlOhneRiester.Size = new System.Drawing.Size(187, 392);
            this.pnlOhneRiester.TabIndex = 32;
            // 
            // pcbOhneWohnRiester
            // 
            this.pcbOhneWohnRiester.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbOhneWohnRiester.Location = new System.Drawing.Point(7, 221);
            this.pcbOhneWohnRiester.Name = "pcbOhneWohnRiester";
            this.pcbOhneWohnRiester.Size = new System.Drawing.Size(173, 168);
            this.pcbOhneWohnRiester.TabIndex = 308;
            // 
            // detailAnalyseOhneWohnRiester
            // 
            appearance4.BackColor = System.Drawing.Color.Green;
            appearance4.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseOhneWohnRiester.Appearance = appearance4;
            this.detailAnalyseOhneWohnRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailAnalyseOhneWohnRiester.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseOhneWohnRiester.Location = new System.Drawing.Point(32, 177);
            this.detailAnalyseOhneWohnRiester.Name = "detailAnalyseOhneWohnRiester";
            this.detailAnalyseOhneWohnRiester.Size = new System.Drawing.Size(120, 25);
            this.detailAnalyseOhneWohnRiester.TabIndex = 307;
            this.detailAnalyseOhneWohnRiester.TabStop = false;
            this.detailAnalyseOhneWohnRiester.Tag = "detailButtonBig";
            this.detailAnalyseOhneWohnRiester.Text = "Details";
            this.detailAnalyseOhneWohnRiester.Click += new System.EventHandler(this.detailAnalyseOhneWohnRiester_Click);
            // 
            // panel4
            // 
            this.panel4.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel4.Location = new System.Drawing.Point(0, 144);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(187, 1);
            this.panel4.TabIndex = 35;
            // 
            // panel3
            // 
            this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel3.Location = new System.Drawing.Point(0, 79);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(187, 1);
            this.panel3.TabIndex = 34;
            // 
            // detailOhneWohnRiester
            // 
            appearance5.BackColor = System.Drawing.Color.Green;
            appearance5.ForeColor = System.Drawing.Color.Green;
            this.detailOhneWohnRiester.Appearance = appearance5;
            this.detailOhneWohnRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailOhneWohnRiester.ForeColor = System.Drawing.Color.Green;
            this.detailOhneWohnRiester.Location = new System.Drawing.Point(7, 52);
            this.detailOhneWohnRiester.Name = "detailOhneWohnRiester";
            this.detailOhneWohnRiester.Size = new System.Drawing.Size(22, 22);
            this.detailOhneWohnRiester.TabIndex = 22;
            this.detailOhneWohnRiester.TabStop = false;
            this.detailOhneWohnRiester.Tag = "detailButton";
            this.detailOhneWohnRiester.Click += new System.EventHandler(this.detailOhneWohnRiester_Click);
            // 
            // naFinanzierungsaufwandOhneWohnRiester
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naFinanzierungsaufwandOhneWohnRiester.Appearance = appearance6;
            this.naFinanzierungsaufwandOhneWohnRiester.AutoSize = false;
            this.naFinanzierungsaufwandOhneWohnRiester.Location = new System.Drawing.Point(32, 52);
            this.naFinanzierungsaufwandOhneWohnRiester.Name = "naFinanzierungsaufwandOhneWohnRiester";
            this.naFinanzierungsaufwandOhneWohnRiester.PromptChar = ' ';
            this.naFinanzierungsaufwandOhneWohnRiester.ReadOnly = true;
            this.naFinanzierungsaufwandOhneWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naFinanzierungsaufwandOhneWohnRiester.TabIndex = 18;
            this.naFinanzierungsaufwandOhneWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naFinanzierungsaufwandOhneWohnRiester.TabStop = false;
            // 
            // naRiesterFoerderungOhneWohnRiester
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterFoerderungOhneWohnRiester.Appearance = appearance7;
            this.naRiesterFoerderungOhneWohnRiester.AutoSize = false;
            this.naRiesterFoerderungOhneWohnRiester.Location = new System.Drawing.Point(32, 87);
            this.naRiesterFoerderungOhneWohnRiester.Name = "naRiesterFoerderungOhneWohnRiester";
            this.naRiesterFoerderungOhneWohnRiester.PromptChar = ' ';
            this.naRiesterFoerderungOhneWohnRiester.ReadOnly = true;
            this.naRiesterFoerderungOhneWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naRiesterFoerderungOhneWohnRiester.TabIndex = 19;
            this.naRiesterFoerderungOhneWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterFoerderungOhneWohnRiester.TabStop = false;
            // 
            // naRiesterBesteuerungOhneWohnRiester
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterBesteuerungOhneWohnRiester.Appearance = appearance8;
            this.naRiesterBesteuerungOhneWohnRiester.AutoSize = false;
            this.naRiesterBesteuerungOhneWohnRiester.Location = new System.Drawing.Point(32, 117);
            this.naRiesterBesteuerungOhneWohnRiester.Name = "naRiesterBesteuerungOhneWohnRiester";
            this.naRiesterBesteuerungOhneWohnRiester.PromptChar = ' ';
            this.naRiesterBesteuerungOhneWohnRiester.ReadOnly = true;
            this.naRiesterBesteuerungOhneWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naRiesterBesteuerungOhneWohnRiester.TabIndex = 20;
            this.naRiesterBesteuerungOhneWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterBesteuerungOhneWohnRiester.TabStop = false;
            // 
            // naWohnRiesterVorteilOhneWohnRiester
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWohnRiesterVorteilOhneWohnRiester.Appearance = appearance9;
            this.naWohnRiesterVorteilOhneWohnRiester.AutoSize = false;
            this.naWohnRiesterVorteilOhneWohnRiester.Location = new System.Drawing.Point(32, 151);
            this.naWohnRiesterVorteilOhneWohnRiester.Name = "naWohnRiesterVorteilOhneWohnRiester";
            this.naWohnRiesterVorteilOhneWohnRiester.PromptChar = ' ';
            this.naWohnRiesterVorteilOhneWohnRiester.ReadOnly = true;
            this.naWohnRiesterVorteilOhneWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naWohnRiesterVorteilOhneWohnRiester.TabIndex = 21;
            this.naWohnRiesterVorteilOhneWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWohnRiesterVorteilOhneWohnRiester.TabStop = false;
            // 
            // lblOhneWohnRiester
            // 
            this.lblOhneWohnRiester.Location = new System.Drawing.Point(7, 11);
            this.lblOhneWohnRiester.Name = "lblOhneWohnRiester";
            this.lblOhneWohnRiester.Size = new System.Drawing.Size(166, 38);
            this.lblOhneWohnRiester.TabIndex = 16;
            this.lblOhneWohnRiester.Tag = "labelMiddle";
            this.lblOhneWohnRiester.Text = "Finanzierung mit Bauspar-\r\nvertrag (ohne Wohn-Riester)";
            // 
            // pnlMitRiester
            // 
            this.pnlMitRiester.ClientArea.Controls.Add(this.detailFoederungMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.pcbMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.detailAnalyseMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.panel6);
            this.pnlMitRiester.ClientArea.Controls.Add(this.panel5);
            this.pnlMitRiester.ClientArea.Controls.Add(this.detailMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.lblMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.naRiesterBesteuerungMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.naFinanzierungsaufwandMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.naRiesterFoerderungMitWohnRiester);
            this.pnlMitRiester.ClientArea.Controls.Add(this.naWohnRiesterVorteilMitWohnRiester);
            this.pnlMitRiester.Location = new System.Drawing.Point(401, 16);
            this.pnlMitRiester.Name = "pnlMitRiester";
            this.pnlMitRiester.Size = new System.Drawing.Size(187, 392);
            this.pnlMitRiester.TabIndex = 31;
            // 
            // detailFoederungMitWohnRiester
            // 
            appearance10.BackColor = System.Drawing.Color.Green;
            appearance10.ForeColor = System.Drawing.Color.Green;
            this.detailFoederungMitWohnRiester.Appearance = appearance10;
            this.detailFoederungMitWohnRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailFoederungMitWohnRiester.ForeColor = System.Drawing.Color.Green;
            this.detailFoederungMitWohnRiester.Location = new System.Drawing.Point(7, 87);
            this.detailFoederungMitWohnRiester.Name = "detailFoederungMitWohnRiester";
            this.detailFoederungMitWohnRiester.Size = new System.Drawing.Size(22, 22);
            this.detailFoederungMitWohnRiester.TabIndex = 310;
            this.detailFoederungMitWohnRiester.TabStop = false;
            this.detailFoederungMitWohnRiester.Tag = "detailButton";
            this.detailFoederungMitWohnRiester.Click += new System.EventHandler(this.detailFoederungMitWohnRiester_Click);
            // 
            // pcbMitWohnRiester
            // 
            this.pcbMitWohnRiester.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbMitWohnRiester.Location = new System.Drawing.Point(7, 221);
            this.pcbMitWohnRiester.Name = "pcbMitWohnRiester";
            this.pcbMitWohnRiester.Size = new System.Drawing.Size(173, 168);
            this.pcbMitWohnRiester.TabIndex = 309;
            // 
            // detailAnalyseMitWohnRiester
            // 
            appearance11.BackColor = System.Drawing.Color.Green;
            appearance11.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseMitWohnRiester.Appearance = appearance11;
            this.detailAnalyseMitWohnRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailAnalyseMitWohnRiester.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseMitWohnRiester.Location = new System.Drawing.Point(32, 177);
            this.detailAnalyseMitWohnRiester.Name = "detailAnalyseMitWohnRiester";
            this.detailAnalyseMitWohnRiester.Size = new System.Drawing.Size(120, 25);
            this.detailAnalyseMitWohnRiester.TabIndex = 308;
            this.detailAnalyseMitWohnRiester.TabStop = false;
            this.detailAnalyseMitWohnRiester.Tag = "detailButtonBig";
            this.detailAnalyseMitWohnRiester.Text = "Details";
            this.detailAnalyseMitWohnRiester.Click += new System.EventHandler(this.detailAnalyseMitWohnRiester_Click);
            // 
            // panel6
            // 
            this.panel6.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel6.Location = new System.Drawing.Point(0, 144);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(187, 1);
            this.panel6.TabIndex = 34;
            // 
            // panel5
            // 
            this.panel5.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel5.Location = new System.Drawing.Point(0, 79);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(187, 1);
            this.panel5.TabIndex = 34;
            // 
            // detailMitWohnRiester
            // 
            appearance12.BackColor = System.Drawing.Color.Green;
            appearance12.ForeColor = System.Drawing.Color.Green;
            this.detailMitWohnRiester.Appearance = appearance12;
            this.detailMitWohnRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailMitWohnRiester.ForeColor = System.Drawing.Color.Green;
            this.detailMitWohnRiester.Location = new System.Drawing.Point(7, 52);
            this.detailMitWohnRiester.Name = "detailMitWohnRiester";
            this.detailMitWohnRiester.Size = new System.Drawing.Size(22, 22);
            this.detailMitWohnRiester.TabIndex = 27;
            this.detailMitWohnRiester.TabStop = false;
            this.detailMitWohnRiester.Tag = "detailButton";
            this.detailMitWohnRiester.Click += new System.EventHandler(this.detailMitWohnRiester_Click);
            // 
            // lblMitWohnRiester
            // 
            this.lblMitWohnRiester.Location = new System.Drawing.Point(7, 11);
            this.lblMitWohnRiester.Name = "lblMitWohnRiester";
            this.lblMitWohnRiester.Size = new System.Drawing.Size(166, 38);
            this.lblMitWohnRiester.TabIndex = 26;
            this.lblMitWohnRiester.Tag = "labelMiddle";
            this.lblMitWohnRiester.Text = "Finanzierung mit Riester-Bausparvertrag";
            // 
            // naRiesterBesteuerungMitWohnRiester
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterBesteuerungMitWohnRiester.Appearance = appearance13;
            this.naRiesterBesteuerungMitWohnRiester.AutoSize = false;
            this.naRiesterBesteuerungMitWohnRiester.Location = new System.Drawing.Point(32, 117);
            this.naRiesterBesteuerungMitWohnRiester.Name = "naRiesterBesteuerungMitWohnRiester";
            this.naRiesterBesteuerungMitWohnRiester.PromptChar = ' ';
            this.naRiesterBesteuerungMitWohnRiester.ReadOnly = true;
            this.naRiesterBesteuerungMitWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naRiesterBesteuerungMitWohnRiester.TabIndex = 24;
            this.naRiesterBesteuerungMitWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterBesteuerungMitWohnRiester.TabStop = false;
            // 
            // naFinanzierungsaufwandMitWohnRiester
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naFinanzierungsaufwandMitWohnRiester.Appearance = appearance14;
            this.naFinanzierungsaufwandMitWohnRiester.AutoSize = false;
            this.naFinanzierungsaufwandMitWohnRiester.Location = new System.Drawing.Point(32, 52);
            this.naFinanzierungsaufwandMitWohnRiester.Name = "naFinanzierungsaufwandMitWohnRiester";
            this.naFinanzierungsaufwandMitWohnRiester.PromptChar = ' ';
            this.naFinanzierungsaufwandMitWohnRiester.ReadOnly = true;
            this.naFinanzierungsaufwandMitWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naFinanzierungsaufwandMitWohnRiester.TabIndex = 22;
            this.naFinanzierungsaufwandMitWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naFinanzierungsaufwandMitWohnRiester.TabStop = false;
            // 
            // naRiesterFoerderungMitWohnRiester
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterFoerderungMitWohnRiester.Appearance = appearance15;
            this.naRiesterFoerderungMitWohnRiester.AutoSize = false;
            this.naRiesterFoerderungMitWohnRiester.Location = new System.Drawing.Point(32, 87);
            this.naRiesterFoerderungMitWohnRiester.Name = "naRiesterFoerderungMitWohnRiester";
            this.naRiesterFoerderungMitWohnRiester.PromptChar = ' ';
            this.naRiesterFoerderungMitWohnRiester.ReadOnly = true;
            this.naRiesterFoerderungMitWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naRiesterFoerderungMitWohnRiester.TabIndex = 23;
            this.naRiesterFoerderungMitWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterFoerderungMitWohnRiester.TabStop = false;
            // 
            // naWohnRiesterVorteilMitWohnRiester
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWohnRiesterVorteilMitWohnRiester.Appearance = appearance16;
            this.naWohnRiesterVorteilMitWohnRiester.AutoSize = false;
            this.naWohnRiesterVorteilMitWohnRiester.Location = new System.Drawing.Point(32, 151);
            this.naWohnRiesterVorteilMitWohnRiester.Name = "naWohnRiesterVorteilMitWohnRiester";
            this.naWohnRiesterVorteilMitWohnRiester.PromptChar = ' ';
            this.naWohnRiesterVorteilMitWohnRiester.ReadOnly = true;
            this.naWohnRiesterVorteilMitWohnRiester.Size = new System.Drawing.Size(120, 22);
            this.naWohnRiesterVorteilMitWohnRiester.TabIndex = 25;
            this.naWohnRiesterVorteilMitWohnRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWohnRiesterVorteilMitWohnRiester.TabStop = false;
            // 
            // pnlRiestervertrag
            // 
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.detailFoerderungRiester);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.pcbRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.detailAnalyseRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.panel8);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.panel7);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.detailRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.label13);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.naFinanzierungsaufwandRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.naWohnRiesterVorteilRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.naRiesterFoerderungRiesterVertrag);
            this.pnlRiestervertrag.ClientArea.Controls.Add(this.naRiesterBesteuerungRiesterVertrag);
            this.pnlRiestervertrag.Location = new System.Drawing.Point(587, 16);
            this.pnlRiestervertrag.Name = "pnlRiestervertrag";
            this.pnlRiestervertrag.Size = new System.Drawing.Size(180, 392);
            this.pnlRiestervertrag.TabIndex = 30;
            // 
            // detailFoerderungRiester
            // 
            appearance17.BackColor = System.Drawing.Color.Green;
            appearance17.ForeColor = System.Drawing.Color.Green;
            this.detailFoerderungRiester.Appearance = appearance17;
            this.detailFoerderungRiester.BackColorInternal = System.Drawing.Color.Green;
            this.detailFoerderungRiester.ForeColor = System.Drawing.Color.Green;
            this.detailFoerderungRiester.Location = new System.Drawing.Point(7, 87);
            this.detailFoerderungRiester.Name = "detailFoerderungRiester";
            this.detailFoerderungRiester.Size = new System.Drawing.Size(22, 22);
            this.detailFoerderungRiester.TabIndex = 310;
            this.detailFoerderungRiester.TabStop = false;
            this.detailFoerderungRiester.Tag = "detailButton";
            this.detailFoerderungRiester.Click += new System.EventHandler(this.detailFoerderungRiester_Click);
            // 
            // pcbRiesterVertrag
            // 
            this.pcbRiesterVertrag.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbRiesterVertrag.Location = new System.Drawing.Point(7, 221);
            this.pcbRiesterVertrag.Name = "pcbRiesterVertrag";
            this.pcbRiesterVertrag.Size = new System.Drawing.Size(173, 168);
            this.pcbRiesterVertrag.TabIndex = 309;
            // 
            // detailAnalyseRiesterVertrag
            // 
            appearance18.BackColor = System.Drawing.Color.Green;
            appearance18.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseRiesterVertrag.Appearance = appearance18;
            this.detailAnalyseRiesterVertrag.BackColorInternal = System.Drawing.Color.Green;
            this.detailAnalyseRiesterVertrag.ForeColor = System.Drawing.Color.Green;
            this.detailAnalyseRiesterVertrag.Location = new System.Drawing.Point(32, 177);
            this.detailAnalyseRiesterVertrag.Name = "detailAnalyseRiesterVertrag";
            this.detailAnalyseRiesterVertrag.Size = new System.Drawing.Size(120, 25);
            this.detailAnalyseRiesterVertrag.TabIndex = 308;
            this.detailAnalyseRiesterVertrag.TabStop = false;
            this.detailAnalyseRiesterVertrag.Tag = "detailButtonBig";
            this.detailAnalyseRiesterVertrag.Text = "Details";
            this.detailAnalyseRiesterVertrag.Click += new System.EventHandler(this.detailAnalyseRiesterVertrag_Click);
            // 
            // panel8
            // 
            this.panel8.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel8.Location = new System.Drawing.Point(0, 144);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(187, 1);
            this.panel8.TabIndex = 35;
            // 
            // panel7
            // 
            this.panel7.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel7.Location = new System.Drawing.Point(0, 79);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(187, 1);
            this.panel7.TabIndex = 34;
            // 
            // detailRiesterVertrag
            // 
            appearance19.BackColor = System.Drawing.Color.Green;
            appearance19.ForeColor = System.Drawing.Color.Green;
            this.detailRiesterVertrag.Appearance = appearance19;
            this.detailRiesterVertrag.BackColorInternal = System.Drawing.Color.Green;
            this.detailRiesterVertrag.ForeColor = System.Drawing.Color.Green;
            this.detailRiesterVertrag.Location = new System.Drawing.Point(7, 52);
            this.detailRiesterVertrag.Name = "detailRiesterVertrag";
            this.detailRiesterVertrag.Size = new System.Drawing.Size(22, 22);
            this.detailRiesterVertrag.TabIndex = 31;
            this.detailRiesterVertrag.TabStop = false;
            this.detailRiesterVertrag.Tag = "detailButton";
            this.detailRiesterVertrag.Click += new System.EventHandler(this.detailRiesterVertrag_Click);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(7, 11);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(165, 38);
            this.label13.TabIndex = 30;
            this.label13.Tag = "labelMiddle";
            this.label13.Text = "Finanzierung mit Entnahme\r\naus Riester-Renten-Vertrag";
            // 
            // naFinanzierungsaufwandRiesterVertrag
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naFinanzierungsaufwandRiesterVertrag.Appearance = appearance20;
            this.naFinanzierungsaufwandRiesterVertrag.AutoSize = false;
            this.naFinanzierungsaufwandRiesterVertrag.Location = new System.Drawing.Point(32, 52);
            this.naFinanzierungsaufwandRiesterVertrag.Name = "naFinanzierungsaufwandRiesterVertrag";
            this.naFinanzierungsaufwandRiesterVertrag.PromptChar = ' ';
            this.naFinanzierungsaufwandRiesterVertrag.ReadOnly = true;
            this.naFinanzierungsaufwandRiesterVertrag.Size = new System.Drawing.Size(120, 22);
            this.naFinanzierungsaufwandRiesterVertrag.TabIndex = 26;
            this.naFinanzierungsaufwandRiesterVertrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naFinanzierungsaufwandRiesterVertrag.TabStop = false;
            // 
            // naWohnRiesterVorteilRiesterVertrag
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWohnRiesterVorteilRiesterVertrag.Appearance = appearance21;
            this.naWohnRiesterVorteilRiesterVertrag.AutoSize = false;
            this.naWohnRiesterVorteilRiesterVertrag.Location = new System.Drawing.Point(32, 151);
            this.naWohnRiesterVorteilRiesterVertrag.Name = "naWohnRiesterVorteilRiesterVertrag";
            this.naWohnRiesterVorteilRiesterVertrag.PromptChar = ' ';
            this.naWohnRiesterVorteilRiesterVertrag.ReadOnly = true;
            this.naWohnRiesterVorteilRiesterVertrag.Size = new System.Drawing.Size(120, 22);
            this.naWohnRiesterVorteilRiesterVertrag.TabIndex = 29;
            this.naWohnRiesterVorteilRiesterVertrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWohnRiesterVorteilRiesterVertrag.TabStop = false;
            // 
            // naRiesterFoerderungRiesterVertrag
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterFoerderungRiesterVertrag.Appearance = appearance22;
            this.naRiesterFoerderungRiesterVertrag.AutoSize = false;
            this.naRiesterFoerderungRiesterVertrag.Location = new System.Drawing.Point(32, 87);
            this.naRiesterFoerderungRiesterVertrag.Name = "naRiesterFoerderungRiesterVertrag";
            this.naRiesterFoerderungRiesterVertrag.PromptChar = ' ';
            this.naRiesterFoerderungRiesterVertrag.ReadOnly = true;
            this.naRiesterFoerderungRiesterVertrag.Size = new System.Drawing.Size(120, 22);
            this.naRiesterFoerderungRiesterVertrag.TabIndex = 27;
            this.naRiesterFoerderungRiesterVertrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterFoerderungRiesterVertrag.TabStop = false;
            // 
            // naRiesterBesteuerungRiesterVertrag
            // 
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRiesterBesteuerungRiesterVertrag.Appearance = appearance23;
            this.naRiesterBesteuerungRiesterVertrag.AutoSize = false;
            this.naRiesterBesteuerungRiesterVertrag.Location = new System.Drawing.Point(32, 117);
            this.naRiesterBesteuerungRiesterVertrag.Name = "naRiesterBesteuerungRiesterVertrag";
            this.naRiesterBesteuerungRiesterVertrag.PromptChar = ' ';
            this.naRiesterBesteuerungRiesterVertrag.ReadOnly = true;
            this.naRiesterBesteuerungRiesterVertrag.Size = new System.Drawing.Size(120, 22);
            this.naRiesterBesteuerungRiesterVertrag.TabIndex = 28;
            this.naRiesterBesteuerungRiesterVertrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRiesterBesteuerungRiesterVertrag.TabStop = false;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(20, 103);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(190, 22);
            this.label10.TabIndex = 15;
            this.label10.Text = "Wohn-Riester-Förderung";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(20, 133);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(190, 22);
            this.label9.TabIndex = 14;
            this.label9.Text = "Riesterbesteuerung im Alter";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(20, 167);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(190, 22);
            this.label8.TabIndex = 13;
            this.label8.Text = "Wohn-Riester-Vorteil";
            // 
            // label6
            // 
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.label6.Appearance = appearance24;
            this.label6.Location = new System.Drawing.Point(20, 68);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(190, 22);
            this.label6.TabIndex = 12;
            this.label6.Text = "eigener Finanzierungsaufwand";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.lblHinweis);
            this.grpHinweis.Location = new System.Drawing.Point(13, 12);
            this.grpHinweis.Margin = new System.Windows.Forms.Padding(15, 20, 15, 20);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(793, 72);
            this.grpHinweis.TabIndex = 39;
            this.grpHinweis.Text = "Hinweis";
            this.grpHinweis.Visible = false;
            // 
            // lblHinweis
            // 
            this.lblHinweis.AutoSize = true;
            this.lblHinweis.Location = new System.Drawing.Point(7, 24);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(37, 15);
            this.lblHinweis.TabIndex = 0;
            this.lblHinweis.Text = "label2";
            // 
            // WRRVorteil
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBerechnungsVorgaben);
            this.Controls.Add(this.grpHinweis);
            this.Controls.Add(this.grpWohnRiesterVorteil);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "WRRVorteil";
            this.Size = new System.Drawing.Size(818, 639);
            ((System.ComponentModel.ISupportInitialize)(this.grpBerechnungsVorgaben)).EndInit();
            this.grpBerechnungsVorgaben.ResumeLayout(false);
            this.grpBerechnungsVorgaben.PerformLayout();
            this.pnlRiesterRentenVertrag.ClientArea.ResumeLayout(false);
            this.pnlRiesterRentenVertrag.ClientArea.PerformLayout();
            this.pnlRiesterRentenVertrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbVertragsart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVertragsart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAnspardauer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterHoechstbetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpWohnRiesterVorteil)).EndInit();
            this.grpWohnRiesterVorteil.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.pnlOhneRiester.ClientArea.ResumeLayout(false);
            this.pnlOhneRiester.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandOhneWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungOhneWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungOhneWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilOhneWohnRiester)).EndInit();
            this.pnlMitRiester.ClientArea.ResumeLayout(false);
            this.pnlMitRiester.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungMitWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandMitWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungMitWohnRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilMitWohnRiester)).EndInit();
            this.pnlRiestervertrag.ClientArea.ResumeLayout(false);
            this.pnlRiestervertrag.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naFinanzierungsaufwandRiesterVertrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWohnRiesterVorteilRiesterVertrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterFoerderungRiesterVertrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRiesterBesteuerungRiesterVertrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.grpHinweis.PerformLayout();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsVorgaben;
        private Infragistics.Win.Misc.UltraGroupBox grpWohnRiesterVorteil;
        protected Common_UI.Components.Input.CurrencyInput naWohnRiesterHoechstbetrag;
        protected Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.ButtonControls.CalcButton btnBeitragsErfassung;
        private Infragistics.Win.Misc.UltraLabel lblBeitragserfassung;
        protected Infragistics.Win.Misc.UltraLabel lblAnsparphase;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnspardauer;
        protected Common_UI.Components.Input.CurrencyInput naWohnRiesterVorteilOhneWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naRiesterBesteuerungOhneWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naRiesterFoerderungOhneWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naFinanzierungsaufwandOhneWohnRiester;
        protected Infragistics.Win.Misc.UltraLabel lblOhneWohnRiester;
        protected Infragistics.Win.Misc.UltraLabel label10;
        protected Infragistics.Win.Misc.UltraLabel label9;
        protected Infragistics.Win.Misc.UltraLabel label8;
        protected Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraPanel pnlRiestervertrag;
        protected Common_UI.Components.Input.CurrencyInput naFinanzierungsaufwandRiesterVertrag;
        protected Common_UI.Components.Input.CurrencyInput naWohnRiesterVorteilRiesterVertrag;
        protected Common_UI.Components.Input.CurrencyInput naRiesterFoerderungRiesterVertrag;
        protected Common_UI.Components.Input.CurrencyInput naRiesterBesteuerungRiesterVertrag;
        protected Common_UI.Components.Input.CurrencyInput naWohnRiesterVorteilMitWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naRiesterBesteuerungMitWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naRiesterFoerderungMitWohnRiester;
        protected Common_UI.Components.Input.CurrencyInput naFinanzierungsaufwandMitWohnRiester;
        private Infragistics.Win.Misc.UltraPanel pnlOhneRiester;
        private Infragistics.Win.Misc.UltraPanel pnlMitRiester;
        protected Infragistics.Win.Misc.UltraLabel lblMitWohnRiester;
        protected Infragistics.Win.Misc.UltraLabel label13;
        private Common_UI.ButtonControls.DetailButton detailOhneWohnRiester;
        private Common_UI.ButtonControls.DetailButton detailMitWohnRiester;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel panel5;
        private Infragistics.Win.Misc.UltraPanel panel6;
        private Infragistics.Win.Misc.UltraPanel panel8;
        private Infragistics.Win.Misc.UltraPanel panel7;
        private Common_UI.ButtonControls.DetailButton detailAnalyseOhneWohnRiester;
        private Common_UI.ButtonControls.DetailButton detailAnalyseMitWohnRiester;
        private Common_UI.ButtonControls.DetailButton detailAnalyseRiesterVertrag;
        private Common_UI.ButtonControls.DetailButton detailRiesterVertrag;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraLabel lblJahre;
        protected Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.ButtonControls.InfoButton infoVertragsart;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbVertragsart;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktvariante;
        private Infragistics.Win.Misc.UltraPanel pnlRiesterRentenVertrag;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbOhneWohnRiester;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbMitWohnRiester;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbRiesterVertrag;
        private Common_UI.ButtonControls.DetailButton detailFoederungMitWohnRiester;
        private Common_UI.ButtonControls.DetailButton detailFoerderungRiester;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        private System.Windows.Forms.BindingSource bindingVertragsart;
        private System.Windows.Forms.BindingSource bindingProduktvariante;
    }
}
