namespace DrateMex.TORRAREL.CustomControls {
    partial class ctrlBerechnung {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfoAuszahlungssumme = new Common_UI.ButtonControls.InfoButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neProzent = new Common_UI.Components.Input.PercentageInput();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbProzent = new System.Windows.Forms.RadioButton();
            this.rdbEuro = new System.Windows.Forms.RadioButton();
            this.sbProzent = new System.Windows.Forms.HScrollBar();
            this.lblMaxWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.lblMinWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.neAnlagebetrag = new Common_UI.Components.Input.CurrencyInput();
            this.naAuszahlungssumme = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFehler = new Infragistics.Win.Misc.UltraLabel();
            this.infoGIR = new Common_UI.ButtonControls.InfoButton();
            this.gbProduktinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRentenbeginn = new Infragistics.Win.Misc.UltraPanel();
            this.lblRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblAufschubdauer = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbSofortRente = new System.Windows.Forms.RadioButton();
            this.rdbAufgeschoben = new System.Windows.Forms.RadioButton();
            this.deVersicherungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAnlagebetragAndereQuellen = new Common_UI.ButtonControls.InfoButton();
            this.neAnlagebetragAndereQuellen = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.naSummeAnlagebetrag = new Common_UI.Components.Input.CurrencyInput();
            this.daRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.infoAnlagebetragSumme = new Common_UI.ButtonControls.InfoButton();
            this.cbFondsauswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.deRentenzahlungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbAlter = new System.Windows.Forms.RadioButton();
            this.rdbDatum = new System.Windows.Forms.RadioButton();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neProzent)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungssumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbProduktinformationen)).BeginInit();
            this.gbProduktinformationen.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlRentenbeginn.ClientArea.SuspendLayout();
            this.pnlRentenbeginn.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebetragAndereQuellen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAnlagebetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.deRentenzahlungsbeginn)).BeginInit();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btnInfoAuszahlungssumme);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.neProzent);
            this.groupBox1.Controls.Add(this.panel3);
            this.groupBox1.Controls.Add(this.sbProzent);
            this.groupBox1.Controls.Add(this.lblMaxWunschVersSumme);
            this.groupBox1.Controls.Add(this.lblMinWunschVersSumme);
            this.groupBox1.Controls.Add(this.neAnlagebetrag);
            this.groupBox1.Controls.Add(this.naAuszahlungssumme);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Location = new System.Drawing.Point(6, 4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(610, 133);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Bestimmung des Wiederanlagebetrags aus erfassten Verträgen";
            // 
            // btnInfoAuszahlungssumme
            // 
            this.btnInfoAuszahlungssumme.BackColor = System.Drawing.Color.Red;
            this.btnInfoAuszahlungssumme.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAuszahlungssumme.Location = new System.Drawing.Point(213, 22);
            this.btnInfoAuszahlungssumme.Name = "btnInfoAuszahlungssumme";
            this.btnInfoAuszahlungssumme.Size = new System.Drawing.Size(22, 22);
            this.btnInfoAuszahlungssumme.TabIndex = 334;
            this.btnInfoAuszahlungssumme.TabStop = false;
            this.btnInfoAuszahlungssumme.Tag = "infoButton";
            this.btnInfoAuszahlungssumme.Click += new System.EventHandler(this.btnInfoAuszahlungssumme_Click);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 74);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(222, 22);
            this.label3.TabIndex = 323;
            this.label3.Text = "Wiederanlage in %";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 48);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(222, 22);
            this.label1.TabIndex = 322;
            this.label1.Text = "Vorgabe Wiederanlagebetrag";
            // 
            // neProzent
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neProzent.Appearance = appearance1;
            this.neProzent.AutoSize = false;
            this.neProzent.DataFilter = percentageDataFilter1;
            this.neProzent.Location = new System.Drawing.Point(241, 76);
            this.neProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neProzent.MaskInput = "nnn.nn\\%";
            this.neProzent.MaxValue = 100;
            this.neProzent.Name = "neProzent";
            this.neProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neProzent.PromptChar = ' ';
            this.neProzent.Size = new System.Drawing.Size(95, 22);
            this.neProzent.TabIndex = 5;
            this.neProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzent.Validated += new System.EventHandler(this.neProzent_Validated);
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.rdbProzent);
            this.panel3.ClientArea.Controls.Add(this.rdbEuro);
            this.panel3.Location = new System.Drawing.Point(241, 48);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(357, 22);
            this.panel3.TabIndex = 2;
            // 
            // rdbProzent
            // 
            this.rdbProzent.Checked = true;
            this.rdbProzent.Location = new System.Drawing.Point(0, 0);
            this.rdbProzent.Name = "rdbProzent";
            this.rdbProzent.Size = new System.Drawing.Size(102, 22);
            this.rdbProzent.TabIndex = 3;
            this.rdbProzent.TabStop = true;
            this.rdbProzent.Text = "in Prozent";
            this.rdbProzent.CheckedChanged += new System.EventHandler(this.rdbProzent_CheckedChanged);
            // 
            // rdbEuro
            // 
            this.rdbEuro.Location = new System.Drawing.Point(143, 0);
            this.rdbEuro.Name = "rdbEuro";
            this.rdbEuro.Size = new System.Drawing.Size(81, 22);
            this.rdbEuro.TabIndex = 4;
            this.rdbEuro.Text = "in €";
            // 
            // sbProzent
            // 
            this.sbProzent.LargeChange = 1;
            this.sbProzent.Location = new System.Drawing.Point(384, 76);
            this.sbProzent.Name = "sbProzent";
            this.sbProzent.Size = new System.Drawing.Size(149, 20);
            this.sbProzent.TabIndex = 6;
            this.sbProzent.Value = 100;
            this.sbProzent.ValueChanged += new System.EventHandler(this.sbProzent_ValueChanged);
            // 
            // lblMaxWunschVersSumme
            // 
            this.lblMaxWunschVersSumme.Location = new System.Drawing.Point(536, 74);
            this.lblMaxWunschVersSumme.Name = "lblMaxWunschVersSumme";
            this.lblMaxWunschVersSumme.Size = new System.Drawing.Size(66, 22);
            this.lblMaxWunschVersSumme.TabIndex = 319;
            this.lblMaxWunschVersSumme.Text = "100 %";
            // 
            // lblMinWunschVersSumme
            // 
            this.lblMinWunschVersSumme.Location = new System.Drawing.Point(352, 74);
            this.lblMinWunschVersSumme.Name = "lblMinWunschVersSumme";
            this.lblMinWunschVersSumme.Size = new System.Drawing.Size(31, 22);
            this.lblMinWunschVersSumme.TabIndex = 318;
            this.lblMinWunschVersSumme.Text = "0%";
            // 
            // neAnlagebetrag
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neAnlagebetrag.Appearance = appearance10;
            this.neAnlagebetrag.AutoSize = false;
            this.neAnlagebetrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAnlagebetrag.Location = new System.Drawing.Point(241, 102);
            this.neAnlagebetrag.Name = "neAnlagebetrag";
            this.neAnlagebetrag.PromptChar = ' ';
            this.neAnlagebetrag.ReadOnly = true;
            this.neAnlagebetrag.Size = new System.Drawing.Size(95, 22);
            this.neAnlagebetrag.TabIndex = 7;
            this.neAnlagebetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnlagebetrag.TabStop = false;
            this.neAnlagebetrag.Validated += new System.EventHandler(this.neAnlagebetrag_Validated);
            // 
            // naAuszahlungssumme
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAuszahlungssumme.Appearance = appearance11;
            this.naAuszahlungssumme.AutoSize = false;
            this.naAuszahlungssumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAuszahlungssumme.Location = new System.Drawing.Point(241, 22);
            this.naAuszahlungssumme.Name = "naAuszahlungssumme";
            this.naAuszahlungssumme.PromptChar = ' ';
            this.naAuszahlungssumme.ReadOnly = true;
            this.naAuszahlungssumme.Size = new System.Drawing.Size(95, 22);
            this.naAuszahlungssumme.TabIndex = 1;
            this.naAuszahlungssumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAuszahlungssumme.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 102);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(177, 22);
            this.label4.TabIndex = 13;
            this.label4.Text = "Wiederanlagebetrag";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 22);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(177, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Auszahlungssumme";
            // 
            // lblFehler
            // 
            this.lblFehler.ForeColor = System.Drawing.Color.Red;
            this.lblFehler.Location = new System.Drawing.Point(0, 60);
            this.lblFehler.Margin = new System.Windows.Forms.Padding(0);
            this.lblFehler.Name = "lblFehler";
            this.lblFehler.Size = new System.Drawing.Size(600, 22);
            this.lblFehler.TabIndex = 312;
            this.lblFehler.Tag = "labelWarning";
            // 
            // infoGIR
            // 
            this.infoGIR.BackColor = System.Drawing.Color.Red;
            this.infoGIR.ForeColor = System.Drawing.Color.Red;
            this.infoGIR.Location = new System.Drawing.Point(445, 19);
            this.infoGIR.Name = "infoGIR";
            this.infoGIR.Size = new System.Drawing.Size(159, 25);
            this.infoGIR.TabIndex = 313;
            this.infoGIR.TabStop = false;
            this.infoGIR.Tag = "infoButtonBig";
            this.infoGIR.Text = "Produktinformationen";
            this.infoGIR.Click += new System.EventHandler(this.infoGIR_Click);
            // 
            // gbProduktinformationen
            // 
            this.gbProduktinformationen.Controls.Add(this.label8);
            this.gbProduktinformationen.Controls.Add(this.infoGIR);
            this.gbProduktinformationen.Location = new System.Drawing.Point(0, 4);
            this.gbProduktinformationen.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.gbProduktinformationen.Name = "gbProduktinformationen";
            this.gbProduktinformationen.Size = new System.Drawing.Size(610, 52);
            this.gbProduktinformationen.TabIndex = 25;
            this.gbProduktinformationen.Text = "Produktinformationen GARANTIE INVESTMENT RENTE";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(3, 19);
            this.label8.Margin = new System.Windows.Forms.Padding(0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(416, 22);
            this.label8.TabIndex = 325;
            this.label8.Text = "Weitere Informationen zur GARANTIE INVESTMENT RENTE finden Sie hier";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.gbProduktinformationen);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.lblFehler);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 416);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(610, 83);
            this.flowLayoutPanel1.TabIndex = 24;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(10, 180);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(192, 23);
            this.label7.TabIndex = 330;
            this.label7.Text = "Fondsauswahl";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(7, 71);
            this.label6.Margin = new System.Windows.Forms.Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(222, 22);
            this.label6.TabIndex = 331;
            this.label6.Text = "Angaben zum Rentenbezug";
            // 
            // pnlRentenbeginn
            // 
            // 
            // pnlRentenbeginn.ClientArea
            // 
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.lblRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.cbRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.lblAufschubdauer);
            this.pnlRentenbeginn.Location = new System.Drawing.Point(10, 127);
            this.pnlRentenbeginn.Name = "pnlRentenbeginn";
            this.pnlRentenbeginn.Size = new System.Drawing.Size(585, 23);
            this.pnlRentenbeginn.TabIndex = 19;
            // 
            // lblRentenbeginn
            // 
            this.lblRentenbeginn.Location = new System.Drawing.Point(-3, 0);
            this.lblRentenbeginn.Name = "lblRentenbeginn";
            this.lblRentenbeginn.Size = new System.Drawing.Size(192, 23);
            this.lblRentenbeginn.TabIndex = 302;
            this.lblRentenbeginn.Text = "Alter bei Rentenzahlungsbeginn";
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Location = new System.Drawing.Point(231, 0);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 20;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // lblAufschubdauer
            // 
            this.lblAufschubdauer.Location = new System.Drawing.Point(287, 0);
            this.lblAufschubdauer.Name = "lblAufschubdauer";
            this.lblAufschubdauer.Size = new System.Drawing.Size(245, 23);
            this.lblAufschubdauer.TabIndex = 314;
            this.lblAufschubdauer.Text = "Jahre";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rdbSofortRente);
            this.panel1.ClientArea.Controls.Add(this.rdbAufgeschoben);
            this.panel1.Location = new System.Drawing.Point(238, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(304, 22);
            this.panel1.TabIndex = 13;
            // 
            // rdbSofortRente
            // 
            this.rdbSofortRente.Location = new System.Drawing.Point(6, 0);
            this.rdbSofortRente.Name = "rdbSofortRente";
            this.rdbSofortRente.Size = new System.Drawing.Size(139, 22);
            this.rdbSofortRente.TabIndex = 14;
            this.rdbSofortRente.Text = "sofort beginnend";
            this.rdbSofortRente.CheckedChanged += new System.EventHandler(this.rdbSofortRente_CheckedChanged);
            // 
            // rdbAufgeschoben
            // 
            this.rdbAufgeschoben.Checked = true;
            this.rdbAufgeschoben.Location = new System.Drawing.Point(154, 0);
            this.rdbAufgeschoben.Name = "rdbAufgeschoben";
            this.rdbAufgeschoben.Size = new System.Drawing.Size(139, 22);
            this.rdbAufgeschoben.TabIndex = 15;
            this.rdbAufgeschoben.TabStop = true;
            this.rdbAufgeschoben.Text = "aufgeschoben";
            // 
            // deVersicherungsbeginn
            // 
            this.deVersicherungsbeginn.Location = new System.Drawing.Point(241, 45);
            this.deVersicherungsbeginn.Name = "deVersicherungsbeginn";
            this.deVersicherungsbeginn.Size = new System.Drawing.Size(95, 21);
            this.deVersicherungsbeginn.TabIndex = 12;
            this.deVersicherungsbeginn.Validated += new System.EventHandler(this.deVersicherungsbeginn_Validated);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(7, 45);
            this.label5.Margin = new System.Windows.Forms.Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(177, 22);
            this.label5.TabIndex = 326;
            this.label5.Text = "Versicherungsbeginn";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.infoAnlagebetragAndereQuellen);
            this.groupBox2.Controls.Add(this.neAnlagebetragAndereQuellen);
            this.groupBox2.Controls.Add(this.label9);
            this.groupBox2.Location = new System.Drawing.Point(6, 143);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(610, 51);
            this.groupBox2.TabIndex = 8;
            this.groupBox2.Text = "Erfassung eines zusätzlichen Anlagebetrags aus anderen Quellen";
            // 
            // infoAnlagebetragAndereQuellen
            // 
            this.infoAnlagebetragAndereQuellen.BackColor = System.Drawing.Color.Red;
            this.infoAnlagebetragAndereQuellen.ForeColor = System.Drawing.Color.Red;
            this.infoAnlagebetragAndereQuellen.Location = new System.Drawing.Point(213, 18);
            this.infoAnlagebetragAndereQuellen.Name = "infoAnlagebetragAndereQuellen";
            this.infoAnlagebetragAndereQuellen.Size = new System.Drawing.Size(22, 22);
            this.infoAnlagebetragAndereQuellen.TabIndex = 335;
            this.infoAnlagebetragAndereQuellen.TabStop = false;
            this.infoAnlagebetragAndereQuellen.Tag = "infoButton";
            this.infoAnlagebetragAndereQuellen.Click += new System.EventHandler(this.infoAnlagebetragAndereQuellen_Click);
            // 
            // neAnlagebetragAndereQuellen
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neAnlagebetragAndereQuellen.Appearance = appearance12;
            this.neAnlagebetragAndereQuellen.AutoSize = false;
            this.neAnlagebetragAndereQuellen.Location = new System.Drawing.Point(241, 19);
            this.neAnlagebetragAndereQuellen.Name = "neAnlagebetragAndereQuellen";
            this.neAnlagebetragAndereQuellen.PromptChar = ' ';
            this.neAnlagebetragAndereQuellen.Size = new System.Drawing.Size(95, 22);
            this.neAnlagebetragAndereQuellen.TabIndex = 9;
            this.neAnlagebetragAndereQuellen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnlagebetragAndereQuellen.Validated += new System.EventHandler(this.neAnlagebetragAndereQuellen_Validated);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(10, 19);
            this.label9.Margin = new System.Windows.Forms.Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(228, 22);
            this.label9.TabIndex = 15;
            this.label9.Text = "Anlagebetrag aus anderen Quellen";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.naSummeAnlagebetrag);
            this.groupBox3.Controls.Add(this.daRentenbeginn);
            this.groupBox3.Controls.Add(this.label13);
            this.groupBox3.Controls.Add(this.infoAnlagebetragSumme);
            this.groupBox3.Controls.Add(this.cbFondsauswahl);
            this.groupBox3.Controls.Add(this.label12);
            this.groupBox3.Controls.Add(this.deRentenzahlungsbeginn);
            this.groupBox3.Controls.Add(this.panel2);
            this.groupBox3.Controls.Add(this.label11);
            this.groupBox3.Controls.Add(this.label10);
            this.groupBox3.Controls.Add(this.label5);
            this.groupBox3.Controls.Add(this.deVersicherungsbeginn);
            this.groupBox3.Controls.Add(this.label7);
            this.groupBox3.Controls.Add(this.panel1);
            this.groupBox3.Controls.Add(this.label6);
            this.groupBox3.Controls.Add(this.pnlRentenbeginn);
            this.groupBox3.Location = new System.Drawing.Point(6, 200);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(610, 210);
            this.groupBox3.TabIndex = 10;
            this.groupBox3.Text = "Berechnungsvorgaben für GARANTIE INVESTMENT RENTE";
            // 
            // naSummeAnlagebetrag
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSummeAnlagebetrag.Appearance = appearance9;
            this.naSummeAnlagebetrag.AutoSize = false;
            this.naSummeAnlagebetrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSummeAnlagebetrag.Location = new System.Drawing.Point(241, 21);
            this.naSummeAnlagebetrag.Name = "naSummeAnlagebetrag";
            this.naSummeAnlagebetrag.PromptChar = ' ';
            this.naSummeAnlagebetrag.ReadOnly = true;
            this.naSummeAnlagebetrag.Size = new System.Drawing.Size(95, 22);
            this.naSummeAnlagebetrag.TabIndex = 10;
            this.naSummeAnlagebetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSummeAnlagebetrag.TabStop = false;
            // 
            // daRentenbeginn
            // 
            this.daRentenbeginn.Location = new System.Drawing.Point(486, 156);
            this.daRentenbeginn.Name = "daRentenbeginn";
            this.daRentenbeginn.ReadOnly = true;
            this.daRentenbeginn.Size = new System.Drawing.Size(118, 21);
            this.daRentenbeginn.TabIndex = 22;
            this.daRentenbeginn.TabStop = false;
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(375, 154);
            this.label13.Margin = new System.Windows.Forms.Padding(0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(108, 22);
            this.label13.TabIndex = 336;
            this.label13.Text = "Rentenbeginn";
            // 
            // infoAnlagebetragSumme
            // 
            this.infoAnlagebetragSumme.BackColor = System.Drawing.Color.Red;
            this.infoAnlagebetragSumme.ForeColor = System.Drawing.Color.Red;
            this.infoAnlagebetragSumme.Location = new System.Drawing.Point(213, 19);
            this.infoAnlagebetragSumme.Name = "infoAnlagebetragSumme";
            this.infoAnlagebetragSumme.Size = new System.Drawing.Size(22, 22);
            this.infoAnlagebetragSumme.TabIndex = 335;
            this.infoAnlagebetragSumme.TabStop = false;
            this.infoAnlagebetragSumme.Tag = "infoButton";
            this.infoAnlagebetragSumme.Click += new System.EventHandler(this.infoAnlagebetragSumme_Click);
            // 
            // cbFondsauswahl
            // 
            this.cbFondsauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbFondsauswahl.Location = new System.Drawing.Point(241, 182);
            this.cbFondsauswahl.Name = "cbFondsauswahl";
            this.cbFondsauswahl.Size = new System.Drawing.Size(202, 21);
            this.cbFondsauswahl.TabIndex = 23;
            this.cbFondsauswahl.ValueChanged += new System.EventHandler(this.cbFondsauswahl_SelectedIndexChanged);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(10, 154);
            this.label12.Margin = new System.Windows.Forms.Padding(0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(177, 22);
            this.label12.TabIndex = 335;
            this.label12.Text = "Rentenzahlungsbeginn";
            // 
            // deRentenzahlungsbeginn
            // 
            this.deRentenzahlungsbeginn.Location = new System.Drawing.Point(241, 156);
            this.deRentenzahlungsbeginn.Name = "deRentenzahlungsbeginn";
            this.deRentenzahlungsbeginn.ReadOnly = true;
            this.deRentenzahlungsbeginn.Size = new System.Drawing.Size(95, 21);
            this.deRentenzahlungsbeginn.TabIndex = 21;
            this.deRentenzahlungsbeginn.Validated += new System.EventHandler(this.deRentenzahlungsbeginn_Validated);
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbAlter);
            this.panel2.ClientArea.Controls.Add(this.rdbDatum);
            this.panel2.Location = new System.Drawing.Point(238, 99);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(304, 22);
            this.panel2.TabIndex = 16;
            // 
            // rdbAlter
            // 
            this.rdbAlter.Checked = true;
            this.rdbAlter.Location = new System.Drawing.Point(7, 0);
            this.rdbAlter.Name = "rdbAlter";
            this.rdbAlter.Size = new System.Drawing.Size(139, 22);
            this.rdbAlter.TabIndex = 17;
            this.rdbAlter.TabStop = true;
            this.rdbAlter.Text = "Alter";
            this.rdbAlter.CheckedChanged += new System.EventHandler(this.rdbAlter_CheckedChanged);
            // 
            // rdbDatum
            // 
            this.rdbDatum.Location = new System.Drawing.Point(155, 0);
            this.rdbDatum.Name = "rdbDatum";
            this.rdbDatum.Size = new System.Drawing.Size(139, 22);
            this.rdbDatum.TabIndex = 18;
            this.rdbDatum.Text = "Datum";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(7, 99);
            this.label11.Margin = new System.Windows.Forms.Padding(0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(222, 22);
            this.label11.TabIndex = 333;
            this.label11.Text = "Vorgabe Rentenzahlungsbeginn";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(7, 17);
            this.label10.Margin = new System.Windows.Forms.Padding(0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(177, 22);
            this.label10.TabIndex = 333;
            this.label10.Text = "Anlagebetrag in der Summe";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ctrlBerechnung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.groupBox1);
            this.Name = "ctrlBerechnung";
            this.Size = new System.Drawing.Size(626, 509);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neProzent)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAuszahlungssumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbProduktinformationen)).EndInit();
            this.gbProduktinformationen.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlRentenbeginn.ClientArea.ResumeLayout(false);
            this.pnlRentenbeginn.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAnlagebetragAndereQuellen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeAnlagebetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.daRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.deRentenzahlungsbeginn)).EndInit();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neAnlagebetrag;
        private Common_UI.Components.Input.CurrencyInput naAuszahlungssumme;
        private System.Windows.Forms.HScrollBar sbProzent;
        private Infragistics.Win.Misc.UltraLabel lblMaxWunschVersSumme;
        private Infragistics.Win.Misc.UltraLabel lblMinWunschVersSumme;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private System.Windows.Forms.RadioButton rdbProzent;
        private System.Windows.Forms.RadioButton rdbEuro;
        private Common_UI.Components.Input.PercentageInput neProzent;
        private Infragistics.Win.Misc.UltraLabel lblFehler;
        private Common_UI.ButtonControls.InfoButton infoGIR;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraGroupBox gbProduktinformationen;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Common_UI.ButtonControls.InfoButton btnInfoAuszahlungssumme;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraPanel pnlRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel lblRentenbeginn;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel lblAufschubdauer;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private System.Windows.Forms.RadioButton rdbSofortRente;
        private System.Windows.Forms.RadioButton rdbAufgeschoben;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Common_UI.Components.Input.CurrencyInput neAnlagebetragAndereQuellen;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbFondsauswahl;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deRentenzahlungsbeginn;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private System.Windows.Forms.RadioButton rdbAlter;
        private System.Windows.Forms.RadioButton rdbDatum;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Common_UI.ButtonControls.InfoButton infoAnlagebetragAndereQuellen;
        private Common_UI.ButtonControls.InfoButton infoAnlagebetragSumme;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor daRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Common_UI.Components.Input.CurrencyInput naSummeAnlagebetrag;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
