namespace DrateMex.CustomControls.Beitragserfassung
{
    partial class BasisrenteGNR
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            this.grpOptionen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlFreierFond = new Infragistics.Win.Misc.UltraPanel();
            this.ddlFreierFond = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFENTATIAAnteil = new Infragistics.Win.Misc.UltraPanel();
            this.neFENTATIAAnteil = new Common_UI.Components.Input.PercentageInput();
            this.lblFENTATIAAnteil = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFENTATIAVorhanden = new Infragistics.Win.Misc.UltraPanel();
            this.rdbFENTATIAFondsNein = new System.Windows.Forms.RadioButton();
            this.rdbFENTATIAFondsJa = new System.Windows.Forms.RadioButton();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlZahlungsdauer = new Infragistics.Win.Misc.UltraPanel();
            this.infoBeitragszahlungsdauer = new Common_UI.ButtonControls.InfoButton();
            this.cbBeitragsZahlungsdauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlZahlungsDauerAbkuerzen = new Infragistics.Win.Misc.UltraPanel();
            this.rdbBeitragsZahlungsdauerKuerzenNEIN = new System.Windows.Forms.RadioButton();
            this.rdbBeitragsZahlungsdauerKuerzenJA = new System.Windows.Forms.RadioButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDynamik = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsdynamik = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlMaximalBeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.btnHoechstbeitrag = new Common_UI.ButtonControls.DetailButton();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naHoechstBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.pnlBeitragsvorgabe = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsvorgabe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBeitragsvorgabe = new System.Windows.Forms.BindingSource(this.components);
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBeitragProMonat = new Infragistics.Win.Misc.UltraPanel();
            this.lblBeitragProMonat = new Infragistics.Win.Misc.UltraLabel();
            this.neSparleistung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlEinmalbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblEinmalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neEinmalbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGesamt = new Infragistics.Win.Misc.UltraPanel();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtErstesJahr = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSteuerersparnis = new Infragistics.Win.Misc.UltraPanel();
            this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
            this.btnVorsorgeaufwendungen = new Common_UI.ButtonControls.DetailButton();
            this.naSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.pnlNettobeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).BeginInit();
            this.grpOptionen.SuspendLayout();
            this.pnlFreierFond.ClientArea.SuspendLayout();
            this.pnlFreierFond.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).BeginInit();
            this.pnlFENTATIAAnteil.ClientArea.SuspendLayout();
            this.pnlFENTATIAAnteil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).BeginInit();
            this.pnlFENTATIAVorhanden.ClientArea.SuspendLayout();
            this.pnlFENTATIAVorhanden.SuspendLayout();
            this.pnlZahlungsdauer.ClientArea.SuspendLayout();
            this.pnlZahlungsdauer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).BeginInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.SuspendLayout();
            this.pnlZahlungsDauerAbkuerzen.SuspendLayout();
            this.pnlDynamik.ClientArea.SuspendLayout();
            this.pnlDynamik.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).BeginInit();
            this.grpBeitrag.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlMaximalBeitrag.ClientArea.SuspendLayout();
            this.pnlMaximalBeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naHoechstBeitrag)).BeginInit();
            this.pnlBeitragsvorgabe.ClientArea.SuspendLayout();
            this.pnlBeitragsvorgabe.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).BeginInit();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).BeginInit();
            this.pnlEinmalbeitrag.ClientArea.SuspendLayout();
            this.pnlEinmalbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).BeginInit();
            this.pnlGesamt.ClientArea.SuspendLayout();
            this.pnlGesamt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).BeginInit();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).BeginInit();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpOptionen
            // 
            this.grpOptionen.Controls.Add(this.pnlFreierFond);
            this.grpOptionen.Controls.Add(this.pnlFENTATIAAnteil);
            this.grpOptionen.Controls.Add(this.pnlFENTATIAVorhanden);
            this.grpOptionen.Controls.Add(this.pnlZahlungsdauer);
            this.grpOptionen.Controls.Add(this.pnlZahlungsDauerAbkuerzen);
            this.grpOptionen.Controls.Add(this.pnlDynamik);
            this.grpOptionen.Location = new System.Drawing.Point(0, 208);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new System.Drawing.Size(532, 178);
            this.grpOptionen.TabIndex = 1;
            this.grpOptionen.Text = "Optionen";
            // 
            // pnlFreierFond
            // 
            // 
            // pnlFreierFond.ClientArea
            // 
            this.pnlFreierFond.ClientArea.Controls.Add(this.ddlFreierFond);
            this.pnlFreierFond.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlFreierFond.Location = new System.Drawing.Point(6, 149);
            this.pnlFreierFond.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFreierFond.Name = "pnlFreierFond";
            this.pnlFreierFond.Size = new System.Drawing.Size(520, 23);
            this.pnlFreierFond.TabIndex = 12;
            // 
            // ddlFreierFond
            // 
            this.ddlFreierFond.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.ddlFreierFond.Location = new System.Drawing.Point(247, 0);
            this.ddlFreierFond.Name = "ddlFreierFond";
            this.ddlFreierFond.Size = new System.Drawing.Size(267, 21);
            this.ddlFreierFond.TabIndex = 9;
            this.ddlFreierFond.ValueChanged += new System.EventHandler(this.ddlFreierFond_ValueChanged);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(3, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(253, 22);
            this.ultraLabel1.TabIndex = 3;
            this.ultraLabel1.Text = "Freier Fonds";
            // 
            // pnlFENTATIAAnteil
            // 
            // 
            // pnlFENTATIAAnteil.ClientArea
            // 
            this.pnlFENTATIAAnteil.ClientArea.Controls.Add(this.neFENTATIAAnteil);
            this.pnlFENTATIAAnteil.ClientArea.Controls.Add(this.lblFENTATIAAnteil);
            this.pnlFENTATIAAnteil.Location = new System.Drawing.Point(6, 123);
            this.pnlFENTATIAAnteil.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFENTATIAAnteil.Name = "pnlFENTATIAAnteil";
            this.pnlFENTATIAAnteil.Size = new System.Drawing.Size(520, 23);
            this.pnlFENTATIAAnteil.TabIndex = 11;
            // 
            // neFENTATIAAnteil
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFENTATIAAnteil.Appearance = appearance8;
            this.neFENTATIAAnteil.AutoSize = false;
            this.neFENTATIAAnteil.DataFilter = percentageDataFilter1;
            this.neFENTATIAAnteil.Location = new System.Drawing.Point(344, 0);
            this.neFENTATIAAnteil.MaskInput = "nnn\\%";
            this.neFENTATIAAnteil.Name = "neFENTATIAAnteil";
            this.neFENTATIAAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFENTATIAAnteil.PromptChar = ' ';
            this.neFENTATIAAnteil.Size = new System.Drawing.Size(170, 22);
            this.neFENTATIAAnteil.TabIndex = 11;
            this.neFENTATIAAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFENTATIAAnteil.Validated += new System.EventHandler(this.neFENTATIAAnteil_Validated);
            // 
            // lblFENTATIAAnteil
            // 
            this.lblFENTATIAAnteil.Location = new System.Drawing.Point(3, 0);
            this.lblFENTATIAAnteil.Name = "lblFENTATIAAnteil";
            this.lblFENTATIAAnteil.Size = new System.Drawing.Size(281, 22);
            this.lblFENTATIAAnteil.TabIndex = 3;
            this.lblFENTATIAAnteil.Text = "empfohlener Anteil in % des Beitrags";
            // 
            // pnlFENTATIAVorhanden
            // 
            // 
            // pnlFENTATIAVorhanden.ClientArea
            // 
            this.pnlFENTATIAVorhanden.ClientArea.Controls.Add(this.rdbFENTATIAFondsNein);
            this.pnlFENTATIAVorhanden.ClientArea.Controls.Add(this.rdbFENTATIAFondsJa);
            this.pnlFENTATIAVorhanden.ClientArea.Controls.Add(this.label6);
            this.pnlFENTATIAVorhanden.Location = new System.Drawing.Point(6, 97);
            this.pnlFENTATIAVorhanden.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFENTATIAVorhanden.Name = "pnlFENTATIAVorhanden";
            this.pnlFENTATIAVorhanden.Size = new System.Drawing.Size(520, 23);
            this.pnlFENTATIAVorhanden.TabIndex = 10;
            // 
            // rdbFENTATIAFondsNein
            // 
            this.rdbFENTATIAFondsNein.Location = new System.Drawing.Point(409, 0);
            this.rdbFENTATIAFondsNein.Name = "rdbFENTATIAFondsNein";
            this.rdbFENTATIAFondsNein.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsNein.TabIndex = 8;
            this.rdbFENTATIAFondsNein.TabStop = true;
            this.rdbFENTATIAFondsNein.Text = "nein";
            // 
            // rdbFENTATIAFondsJa
            // 
            this.rdbFENTATIAFondsJa.Location = new System.Drawing.Point(343, 0);
            this.rdbFENTATIAFondsJa.Name = "rdbFENTATIAFondsJa";
            this.rdbFENTATIAFondsJa.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsJa.TabIndex = 7;
            this.rdbFENTATIAFondsJa.TabStop = true;
            this.rdbFENTATIAFondsJa.Text = "ja";
            this.rdbFENTATIAFondsJa.CheckedChanged += new System.EventHandler(this.rdbFENTATIAFondsJa_CheckedChanged);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(3, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(281, 22);
            this.label6.TabIndex = 3;
            this.label6.Text = "individuelle Vorgabe des FENTATIA-Fonds?";
            // 
            // pnlZahlungsdauer
            // 
            // 
            // pnlZahlungsdauer.ClientArea
            // 
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.infoBeitragszahlungsdauer);
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.cbBeitragsZahlungsdauer);
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.label5);
            this.pnlZahlungsdauer.Location = new System.Drawing.Point(6, 71);
            this.pnlZahlungsdauer.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlZahlungsdauer.Name = "pnlZahlungsdauer";
            this.pnlZahlungsdauer.Size = new System.Drawing.Size(520, 23);
            this.pnlZahlungsdauer.TabIndex = 9;
            // 
            // infoBeitragszahlungsdauer
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Appearance = appearance1;
            this.infoBeitragszahlungsdauer.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Location = new System.Drawing.Point(315, 0);
            this.infoBeitragszahlungsdauer.Name = "infoBeitragszahlungsdauer";
            this.infoBeitragszahlungsdauer.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragszahlungsdauer.TabIndex = 12;
            this.infoBeitragszahlungsdauer.TabStop = false;
            this.infoBeitragszahlungsdauer.Tag = "infoButton";
            this.infoBeitragszahlungsdauer.Click += new System.EventHandler(this.infoBeitragszahlungsdauer_Click);
            // 
            // cbBeitragsZahlungsdauer
            // 
            this.cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(344, 0);
            this.cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsZahlungsdauer.TabIndex = 9;
            this.cbBeitragsZahlungsdauer.ValueChanged += new System.EventHandler(this.cbBeitragsZahlungsdauer_SelectedIndexChanged);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(253, 22);
            this.label5.TabIndex = 3;
            this.label5.Text = "Beitragszahlungsdauer in Jahren";
            // 
            // pnlZahlungsDauerAbkuerzen
            // 
            // 
            // pnlZahlungsDauerAbkuerzen.ClientArea
            // 
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenNEIN);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenJA);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.label4);
            this.pnlZahlungsDauerAbkuerzen.Location = new System.Drawing.Point(6, 45);
            this.pnlZahlungsDauerAbkuerzen.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlZahlungsDauerAbkuerzen.Name = "pnlZahlungsDauerAbkuerzen";
            this.pnlZahlungsDauerAbkuerzen.Size = new System.Drawing.Size(520, 23);
            this.pnlZahlungsDauerAbkuerzen.TabIndex = 7;
            // 
            // rdbBeitragsZahlungsdauerKuerzenNEIN
            // 
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new System.Drawing.Point(409, 0);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Name = "rdbBeitragsZahlungsdauerKuerzenNEIN";
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabIndex = 8;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabStop = true;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Text = "nein";
            // 
            // rdbBeitragsZahlungsdauerKuerzenJA
            // 
            this.rdbBeitragsZahlungsdauerKuerzenJA.Location = new System.Drawing.Point(343, 0);
            this.rdbBeitragsZahlungsdauerKuerzenJA.Name = "rdbBeitragsZahlungsdauerKuerzenJA";
            this.rdbBeitragsZahlungsdauerKuerzenJA.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenJA.TabIndex = 7;
            this.rdbBeitragsZahlungsdauerKuerzenJA.TabStop = true;
            this.rdbBeitragsZahlungsdauerKuerzenJA.Text = "ja";
            this.rdbBeitragsZahlungsdauerKuerzenJA.CheckedChanged += new System.EventHandler(this.rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(281, 22);
            this.label4.TabIndex = 3;
            this.label4.Text = "Beitragszahlungsdauer abkürzen?";
            // 
            // pnlDynamik
            // 
            // 
            // pnlDynamik.ClientArea
            // 
            this.pnlDynamik.ClientArea.Controls.Add(this.cbBeitragsdynamik);
            this.pnlDynamik.ClientArea.Controls.Add(this.label3);
            this.pnlDynamik.Location = new System.Drawing.Point(6, 19);
            this.pnlDynamik.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlDynamik.Name = "pnlDynamik";
            this.pnlDynamik.Size = new System.Drawing.Size(520, 23);
            this.pnlDynamik.TabIndex = 6;
            // 
            // cbBeitragsdynamik
            // 
            this.cbBeitragsdynamik.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsdynamik.Location = new System.Drawing.Point(344, 0);
            this.cbBeitragsdynamik.Name = "cbBeitragsdynamik";
            this.cbBeitragsdynamik.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsdynamik.TabIndex = 6;
            this.cbBeitragsdynamik.ValueChanged += new System.EventHandler(this.cbBeitragsdynamik_SelectedIndexChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(281, 22);
            this.label3.TabIndex = 3;
            this.label3.Text = "Beitragsdynamik";
            // 
            // grpBeitrag
            // 
            this.grpBeitrag.Controls.Add(this.flowLayoutPanel1);
            this.grpBeitrag.Location = new System.Drawing.Point(0, 0);
            this.grpBeitrag.Name = "grpBeitrag";
            this.grpBeitrag.Size = new System.Drawing.Size(532, 204);
            this.grpBeitrag.TabIndex = 0;
            this.grpBeitrag.Text = "Beitrag im ersten Sparjahr";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlMaximalBeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragsvorgabe);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlEinmalbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGesamt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 15);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(522, 183);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // pnlMaximalBeitrag
            // 
            // 
            // pnlMaximalBeitrag.ClientArea
            // 
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnHoechstbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.lblMaximalbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.naHoechstBeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnInfo);
            this.pnlMaximalBeitrag.Location = new System.Drawing.Point(0, 4);
            this.pnlMaximalBeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlMaximalBeitrag.Name = "pnlMaximalBeitrag";
            this.pnlMaximalBeitrag.Size = new System.Drawing.Size(520, 22);
            this.pnlMaximalBeitrag.TabIndex = 7;
            // 
            // btnHoechstbeitrag
            // 
            appearance9.BackColor = System.Drawing.Color.Green;
            appearance9.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.Appearance = appearance9;
            this.btnHoechstbeitrag.BackColorInternal = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.Location = new System.Drawing.Point(315, 0);
            this.btnHoechstbeitrag.Name = "btnHoechstbeitrag";
            this.btnHoechstbeitrag.Size = new System.Drawing.Size(22, 22);
            this.btnHoechstbeitrag.TabIndex = 293;
            this.btnHoechstbeitrag.TabStop = false;
            this.btnHoechstbeitrag.Tag = "detailButton";
            this.btnHoechstbeitrag.Click += new System.EventHandler(this.btnHoechstbeitrag_Click);
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(253, 22);
            this.lblMaximalbeitrag.TabIndex = 1;
            this.lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
            // 
            // naHoechstBeitrag
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naHoechstBeitrag.Appearance = appearance2;
            this.naHoechstBeitrag.AutoSize = false;
            this.naHoechstBeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naHoechstBeitrag.Location = new System.Drawing.Point(344, 0);
            this.naHoechstBeitrag.Name = "naHoechstBeitrag";
            this.naHoechstBeitrag.PromptChar = ' ';
            this.naHoechstBeitrag.ReadOnly = true;
            this.naHoechstBeitrag.Size = new System.Drawing.Size(170, 22);
            this.naHoechstBeitrag.TabIndex = 2;
            this.naHoechstBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naHoechstBeitrag.TabStop = false;
            // 
            // btnInfo
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Appearance = appearance3;
            this.btnInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(315, 0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 294;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            // 
            // pnlBeitragsvorgabe
            // 
            // 
            // pnlBeitragsvorgabe.ClientArea
            // 
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.cbBeitragsvorgabe);
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.label1);
            this.pnlBeitragsvorgabe.Location = new System.Drawing.Point(0, 30);
            this.pnlBeitragsvorgabe.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlBeitragsvorgabe.Name = "pnlBeitragsvorgabe";
            this.pnlBeitragsvorgabe.Size = new System.Drawing.Size(520, 23);
            this.pnlBeitragsvorgabe.TabIndex = 3;
            // 
            // cbBeitragsvorgabe
            // 
            this.cbBeitragsvorgabe.DataSource = this.bindingBeitragsvorgabe;
            this.cbBeitragsvorgabe.DisplayMember = "Value";
            this.cbBeitragsvorgabe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabe.Location = new System.Drawing.Point(344, 0);
            this.cbBeitragsvorgabe.Name = "cbBeitragsvorgabe";
            this.cbBeitragsvorgabe.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsvorgabe.TabIndex = 1;
            this.cbBeitragsvorgabe.ValueChanged += new System.EventHandler(this.cbBeitragsvorgabe_SelectedIndexChanged);
            this.cbBeitragsvorgabe.ValueMember = "Key";
            // 
            // bindingBeitragsvorgabe
            // 
            this.bindingBeitragsvorgabe.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum,string>);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(281, 22);
            this.label1.TabIndex = 3;
            this.label1.Text = "Beitragsvorgabe";
            // 
            // pnlBeitragProMonat
            // 
            // 
            // pnlBeitragProMonat.ClientArea
            // 
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neSparleistung);
            this.pnlBeitragProMonat.Location = new System.Drawing.Point(0, 57);
            this.pnlBeitragProMonat.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
            this.pnlBeitragProMonat.Size = new System.Drawing.Size(520, 22);
            this.pnlBeitragProMonat.TabIndex = 4;
            // 
            // lblBeitragProMonat
            // 
            this.lblBeitragProMonat.Location = new System.Drawing.Point(3, 0);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new System.Drawing.Size(281, 22);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "laufender Beitrag pro Monat";
            // 
            // neSparleistung
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparleistung.Appearance = appearance10;
            this.neSparleistung.AutoSize = false;
            this.neSparleistung.Location = new System.Drawing.Point(344, 0);
            this.neSparleistung.Name = "neSparleistung";
            this.neSparleistung.PromptChar = ' ';
            this.neSparleistung.Size = new System.Drawing.Size(170, 22);
            this.neSparleistung.TabIndex = 2;
            this.neSparleistung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSparleistung.Validated += new System.EventHandler(this.neSparleistung_Validated);
            // 
            // pnlEinmalbeitrag
            // 
            // 
            // pnlEinmalbeitrag.ClientArea
            // 
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.lblEinmalbeitrag);
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.neEinmalbeitrag);
            this.pnlEinmalbeitrag.Location = new System.Drawing.Point(0, 83);
            this.pnlEinmalbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlEinmalbeitrag.Name = "pnlEinmalbeitrag";
            this.pnlEinmalbeitrag.Size = new System.Drawing.Size(520, 22);
            this.pnlEinmalbeitrag.TabIndex = 6;
            // 
            // lblEinmalbeitrag
            // 
            this.lblEinmalbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblEinmalbeitrag.Name = "lblEinmalbeitrag";
            this.lblEinmalbeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblEinmalbeitrag.TabIndex = 3;
            this.lblEinmalbeitrag.Text = "zzgl. Einmalbeitrag";
            // 
            // neEinmalbeitrag
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEinmalbeitrag.Appearance = appearance4;
            this.neEinmalbeitrag.AutoSize = false;
            this.neEinmalbeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neEinmalbeitrag.Location = new System.Drawing.Point(344, 0);
            this.neEinmalbeitrag.Name = "neEinmalbeitrag";
            this.neEinmalbeitrag.PromptChar = ' ';
            this.neEinmalbeitrag.ReadOnly = true;
            this.neEinmalbeitrag.Size = new System.Drawing.Size(170, 22);
            this.neEinmalbeitrag.TabIndex = 3;
            this.neEinmalbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEinmalbeitrag.TabStop = false;
            this.neEinmalbeitrag.Validated += new System.EventHandler(this.neEinmalbeitrag_Validated);
            // 
            // pnlGesamt
            // 
            // 
            // pnlGesamt.ClientArea
            // 
            this.pnlGesamt.ClientArea.Controls.Add(this.lblGesamtbeitrag);
            this.pnlGesamt.ClientArea.Controls.Add(this.naGesamtErstesJahr);
            this.pnlGesamt.Location = new System.Drawing.Point(0, 109);
            this.pnlGesamt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlGesamt.Name = "pnlGesamt";
            this.pnlGesamt.Size = new System.Drawing.Size(520, 22);
            this.pnlGesamt.TabIndex = 6;
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblGesamtbeitrag.TabIndex = 3;
            this.lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
            // 
            // naGesamtErstesJahr
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtErstesJahr.Appearance = appearance11;
            this.naGesamtErstesJahr.AutoSize = false;
            this.naGesamtErstesJahr.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naGesamtErstesJahr.Location = new System.Drawing.Point(344, 0);
            this.naGesamtErstesJahr.Name = "naGesamtErstesJahr";
            this.naGesamtErstesJahr.PromptChar = ' ';
            this.naGesamtErstesJahr.ReadOnly = true;
            this.naGesamtErstesJahr.Size = new System.Drawing.Size(170, 22);
            this.naGesamtErstesJahr.TabIndex = 2;
            this.naGesamtErstesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtErstesJahr.TabStop = false;
            // 
            // pnlSteuerersparnis
            // 
            // 
            // pnlSteuerersparnis.ClientArea
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.btnVorsorgeaufwendungen);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.naSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new System.Drawing.Point(0, 135);
            this.pnlSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new System.Drawing.Size(520, 22);
            this.pnlSteuerersparnis.TabIndex = 6;
            // 
            // lblSteuerersparnis
            // 
            this.lblSteuerersparnis.Location = new System.Drawing.Point(3, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new System.Drawing.Size(253, 22);
            this.lblSteuerersparnis.TabIndex = 1;
            this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
            // 
            // btnVorsorgeaufwendungen
            // 
            this.btnVorsorgeaufwendungen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.BackColor = System.Drawing.Color.Green;
            appearance5.ForeColor = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungen.Appearance = appearance5;
            this.btnVorsorgeaufwendungen.BackColorInternal = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungen.ForeColor = System.Drawing.Color.Green;
            this.btnVorsorgeaufwendungen.Location = new System.Drawing.Point(315, 0);
            this.btnVorsorgeaufwendungen.Name = "btnVorsorgeaufwendungen";
            this.btnVorsorgeaufwendungen.Size = new System.Drawing.Size(22, 22);
            this.btnVorsorgeaufwendungen.TabIndex = 294;
            this.btnVorsorgeaufwendungen.TabStop = false;
            this.btnVorsorgeaufwendungen.Tag = "detailButton";
            this.btnVorsorgeaufwendungen.Click += new System.EventHandler(this.btnVorsorgeaufwendungen_Click);
            // 
            // naSteuerErsparnis
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerErsparnis.Appearance = appearance12;
            this.naSteuerErsparnis.AutoSize = false;
            this.naSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naSteuerErsparnis.Location = new System.Drawing.Point(344, 0);
            this.naSteuerErsparnis.Name = "naSteuerErsparnis";
            this.naSteuerErsparnis.PromptChar = ' ';
            this.naSteuerErsparnis.ReadOnly = true;
            this.naSteuerErsparnis.Size = new System.Drawing.Size(170, 22);
            this.naSteuerErsparnis.TabIndex = 2;
            this.naSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerErsparnis.TabStop = false;
            // 
            // pnlNettobeitrag
            // 
            // 
            // pnlNettobeitrag.ClientArea
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettobeitrag);
            this.pnlNettobeitrag.Location = new System.Drawing.Point(0, 161);
            this.pnlNettobeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new System.Drawing.Size(520, 22);
            this.pnlNettobeitrag.TabIndex = 5;
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblNettobeitrag.TabIndex = 3;
            this.lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
            // 
            // neNettobeitrag
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance13;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neNettobeitrag.Location = new System.Drawing.Point(344, 0);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new System.Drawing.Size(170, 22);
            this.neNettobeitrag.TabIndex = 4;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitrag.TabStop = false;
            this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(0, 390);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(532, 45);
            this.lblHinweis.TabIndex = 6;
            this.lblHinweis.Tag = "labelWarning";
            this.lblHinweis.Text = "label1";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // BasisrenteGNR
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpOptionen);
            this.Controls.Add(this.grpBeitrag);
            this.Name = "BasisrenteGNR";
            this.Size = new System.Drawing.Size(536, 443);
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.PerformLayout();
            this.pnlFreierFond.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).EndInit();
            this.pnlFENTATIAAnteil.ClientArea.ResumeLayout(false);
            this.pnlFENTATIAAnteil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).EndInit();
            this.pnlFENTATIAVorhanden.ClientArea.ResumeLayout(false);
            this.pnlFENTATIAVorhanden.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.PerformLayout();
            this.pnlZahlungsdauer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).EndInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.ResumeLayout(false);
            this.pnlZahlungsDauerAbkuerzen.ResumeLayout(false);
            this.pnlDynamik.ClientArea.ResumeLayout(false);
            this.pnlDynamik.ClientArea.PerformLayout();
            this.pnlDynamik.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).EndInit();
            this.grpBeitrag.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlMaximalBeitrag.ClientArea.ResumeLayout(false);
            this.pnlMaximalBeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naHoechstBeitrag)).EndInit();
            this.pnlBeitragsvorgabe.ClientArea.ResumeLayout(false);
            this.pnlBeitragsvorgabe.ClientArea.PerformLayout();
            this.pnlBeitragsvorgabe.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).EndInit();
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).EndInit();
            this.pnlEinmalbeitrag.ClientArea.ResumeLayout(false);
            this.pnlEinmalbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).EndInit();
            this.pnlGesamt.ClientArea.ResumeLayout(false);
            this.pnlGesamt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).EndInit();
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).EndInit();
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
		#endregion
		private Infragistics.Win.Misc.UltraGroupBox grpOptionen;
		private Infragistics.Win.Misc.UltraPanel pnlZahlungsDauerAbkuerzen;
		private System.Windows.Forms.RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN;
		private System.Windows.Forms.RadioButton rdbBeitragsZahlungsdauerKuerzenJA;
		private Infragistics.Win.Misc.UltraLabel label4;
		private Infragistics.Win.Misc.UltraPanel pnlDynamik;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsdynamik;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Infragistics.Win.Misc.UltraGroupBox grpBeitrag;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		private Infragistics.Win.Misc.UltraPanel pnlBeitragsvorgabe;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabe;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Infragistics.Win.Misc.UltraPanel pnlBeitragProMonat;
		private Infragistics.Win.Misc.UltraLabel lblBeitragProMonat;
		private Common_UI.Components.Input.CurrencyInput neSparleistung;
		private Infragistics.Win.Misc.UltraPanel pnlEinmalbeitrag;
		private Infragistics.Win.Misc.UltraLabel lblEinmalbeitrag;
		private Common_UI.Components.Input.CurrencyInput neEinmalbeitrag;
		private Infragistics.Win.Misc.UltraPanel pnlGesamt;
		private Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
		private Common_UI.Components.Input.CurrencyInput naGesamtErstesJahr;
		private Infragistics.Win.Misc.UltraPanel pnlSteuerersparnis;
		private Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
        public Common_UI.ButtonControls.DetailButton btnVorsorgeaufwendungen;
		private Common_UI.Components.Input.CurrencyInput naSteuerErsparnis;
		private Infragistics.Win.Misc.UltraPanel pnlNettobeitrag;
		private Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
		private Common_UI.Components.Input.CurrencyInput neNettobeitrag;
		private Infragistics.Win.Misc.UltraLabel lblHinweis;
		private Infragistics.Win.Misc.UltraPanel pnlFENTATIAAnteil;
		private Infragistics.Win.Misc.UltraLabel lblFENTATIAAnteil;
		private Infragistics.Win.Misc.UltraPanel pnlFENTATIAVorhanden;
		private System.Windows.Forms.RadioButton rdbFENTATIAFondsNein;
		private System.Windows.Forms.RadioButton rdbFENTATIAFondsJa;
		private Infragistics.Win.Misc.UltraLabel label6;
		private Infragistics.Win.Misc.UltraPanel pnlZahlungsdauer;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsZahlungsdauer;
		private Infragistics.Win.Misc.UltraLabel label5;
		private Common_UI.Components.Input.PercentageInput neFENTATIAAnteil;
		private Infragistics.Win.Misc.UltraPanel pnlMaximalBeitrag;
		public Common_UI.ButtonControls.DetailButton btnHoechstbeitrag;
		public Infragistics.Win.Misc.UltraLabel lblMaximalbeitrag;
		private Common_UI.Components.Input.CurrencyInput naHoechstBeitrag;
		protected Common_UI.ButtonControls.InfoButton btnInfo;
		private Common_UI.ButtonControls.InfoButton infoBeitragszahlungsdauer;
        private System.Windows.Forms.BindingSource bindingBeitragsvorgabe;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraPanel pnlFreierFond;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor ddlFreierFond;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
    }
}
