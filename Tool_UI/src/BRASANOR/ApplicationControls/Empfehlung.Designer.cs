namespace Tool_UI.BRASANOR.ApplicationControls
{
    partial class Empfehlung
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.Misc.UltraGroupBox grpVergleich;
        private Infragistics.Win.Misc.UltraGroupBox grpAnnuitaetenDarlehen;
        private Common_UI.Components.Input.CurrencyInput neSteuerabzugAnnuitaet;
        private Common_UI.Components.Input.CurrencyInput neSummeZinsenAnnuitaet;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neSummeTilgungenAnnuitaet;
        private Common_UI.Components.Input.CurrencyInput neNettoaufwandAnnuitaetenDarlehen;
        private Infragistics.Win.Misc.UltraPanel pnlStrich;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Common_UI.Components.Input.CurrencyInput neMinderaufwandFestdarlehen;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput neNettoaufwandRentenversicherung;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.Components.Input.CurrencyInput neSteuerabzugRentenversicherung;
        private Common_UI.Components.Input.CurrencyInput neSummeZinsenRentenversicherung;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Common_UI.Components.Input.CurrencyInput neSummeTilgungenRentenversicherung;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel lblVorteil;
        private Infragistics.Win.Misc.UltraLabel lblMinderAufwand;
        private Common_UI.Components.Input.PercentageInput neProzentualerVorteil;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel lblErgebnis;
        private Infragistics.Win.Misc.UltraGroupBox grpDetailinformationen;
        private Common_UI.ButtonControls.DetailButton btnDetailInformationen;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label13;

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
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            this.grpVergleich = new Infragistics.Win.Misc.UltraGroupBox();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblErgebnis = new Infragistics.Win.Misc.UltraLabel();
            this.grpDetailinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailInformationen = new Common_UI.ButtonControls.DetailButton();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorteil = new Infragistics.Win.Misc.UltraLabel();
            this.lblMinderAufwand = new Infragistics.Win.Misc.UltraLabel();
            this.neProzentualerVorteil = new Common_UI.Components.Input.PercentageInput();
            this.neMinderaufwandFestdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neNettoaufwandRentenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.neSteuerabzugRentenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeZinsenRentenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.neSummeTilgungenRentenversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.grpAnnuitaetenDarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neNettoaufwandAnnuitaetenDarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.pnlStrich = new Infragistics.Win.Misc.UltraPanel();
            this.neSteuerabzugAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeZinsenAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neSummeTilgungenAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).BeginInit();
            this.grpVergleich.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).BeginInit();
            this.grpDetailinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerVorteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinderaufwandFestdarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandRentenversicherung)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzugRentenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenRentenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungenRentenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnnuitaetenDarlehen)).BeginInit();
            this.grpAnnuitaetenDarlehen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandAnnuitaetenDarlehen)).BeginInit();
            this.pnlStrich.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzugAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungenAnnuitaet)).BeginInit();
            this.SuspendLayout();
            // 
            // grpVergleich
            // 
            this.grpVergleich.Controls.Add(this.groupBox2);
            this.grpVergleich.Controls.Add(this.grpDetailinformationen);
            this.grpVergleich.Controls.Add(this.groupBox1);
            this.grpVergleich.Controls.Add(this.grpAnnuitaetenDarlehen);
            this.grpVergleich.Location = new System.Drawing.Point(19, 14);
            this.grpVergleich.Name = "grpVergleich";
            this.grpVergleich.Size = new System.Drawing.Size(736, 443);
            this.grpVergleich.TabIndex = 36;
            this.grpVergleich.Text = "Vergleich des Annuitätendarlehens mit dem Festdarlehen mit Rentenversicherung";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.lblErgebnis);
            this.groupBox2.Location = new System.Drawing.Point(13, 327);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(710, 103);
            this.groupBox2.TabIndex = 17;
            this.groupBox2.Text = "Ergebnis";
            // 
            // lblErgebnis
            // 
            this.lblErgebnis.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblErgebnis.Location = new System.Drawing.Point(13, 22);
            this.lblErgebnis.Name = "lblErgebnis";
            this.lblErgebnis.Size = new System.Drawing.Size(625, 67);
            this.lblErgebnis.TabIndex = 6;
            this.lblErgebnis.Text = "Unter Berücksichtigung der eingegebenen Versicherungsdaten und unter der hypothet" +
                "ischen Annahme eines gleich bleibenden Steuersatzes für den gesamten Berechnungs" +
                "zeitraum, sowie der Anerkennung steuerlicher Abzüge für geleistete Zinsen ist be" +
                "im Festdarlehen mit Rentenversicherung für die gesamte Versicherungsdauer insges" +
                "amt ein um EURO niedrigerer Nettoaufwand zu erbringen.";
            // 
            // grpDetailinformationen
            // 
            this.grpDetailinformationen.Controls.Add(this.btnDetailInformationen);
            this.grpDetailinformationen.Controls.Add(this.label11);
            this.grpDetailinformationen.Location = new System.Drawing.Point(13, 270);
            this.grpDetailinformationen.Name = "grpDetailinformationen";
            this.grpDetailinformationen.Size = new System.Drawing.Size(710, 50);
            this.grpDetailinformationen.TabIndex = 16;
            this.grpDetailinformationen.Text = "Detailinformationen";
            // 
            // btnDetailInformationen
            // 
            appearance1.BackColor = System.Drawing.Color.Green;
            appearance1.ForeColor = System.Drawing.Color.Green;
            this.btnDetailInformationen.Appearance = appearance1;
            this.btnDetailInformationen.BackColorInternal = System.Drawing.Color.Green;
            this.btnDetailInformationen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDetailInformationen.ForeColor = System.Drawing.Color.Green;
            this.btnDetailInformationen.Location = new System.Drawing.Point(525, 16);
            this.btnDetailInformationen.Name = "btnDetailInformationen";
            this.btnDetailInformationen.Size = new System.Drawing.Size(172, 23);
            this.btnDetailInformationen.TabIndex = 7;
            this.btnDetailInformationen.TabStop = false;
            this.btnDetailInformationen.Tag = "detailButtonBig";
            this.btnDetailInformationen.Text = "Detailinformationen";
            this.btnDetailInformationen.Click += new System.EventHandler(this.btnDetailInformationen_Click);
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(13, 22);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(383, 14);
            this.label11.TabIndex = 6;
            this.label11.Text = "Darstellung der Produktinformationen für die komplette Versicherungsdauer";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label14);
            this.groupBox1.Controls.Add(this.lblVorteil);
            this.groupBox1.Controls.Add(this.lblMinderAufwand);
            this.groupBox1.Controls.Add(this.neProzentualerVorteil);
            this.groupBox1.Controls.Add(this.neMinderaufwandFestdarlehen);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.neNettoaufwandRentenversicherung);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.neSteuerabzugRentenversicherung);
            this.groupBox1.Controls.Add(this.neSummeZinsenRentenversicherung);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.neSummeTilgungenRentenversicherung);
            this.groupBox1.Location = new System.Drawing.Point(374, 22);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(349, 242);
            this.groupBox1.TabIndex = 15;
            this.groupBox1.Text = "Festdarlehen mit Rentenversicherung";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(13, 100);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(320, 51);
            this.label14.TabIndex = 16;
            this.label14.Text = "Die Berechnungen beruhen auf der Annahme der Anerkennung von steuerlichen Abzügen" +
                " für geleistete Zinsen.";
            // 
            // lblVorteil
            // 
            this.lblVorteil.AutoSize = true;
            this.lblVorteil.Location = new System.Drawing.Point(16, 214);
            this.lblVorteil.Name = "lblVorteil";
            this.lblVorteil.Size = new System.Drawing.Size(102, 14);
            this.lblVorteil.TabIndex = 18;
            this.lblVorteil.Text = "prozentualer Vorteil";
            // 
            // lblMinderAufwand
            // 
            this.lblMinderAufwand.AutoSize = true;
            this.lblMinderAufwand.Location = new System.Drawing.Point(16, 188);
            this.lblMinderAufwand.Name = "lblMinderAufwand";
            this.lblMinderAufwand.Size = new System.Drawing.Size(82, 14);
            this.lblMinderAufwand.TabIndex = 17;
            this.lblMinderAufwand.Text = "Minderaufwand";
            // 
            // neProzentualerVorteil
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neProzentualerVorteil.Appearance = appearance2;
            this.neProzentualerVorteil.AutoSize = false;
            this.neProzentualerVorteil.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neProzentualerVorteil.DataFilter = percentageDataFilter1;
            this.neProzentualerVorteil.Location = new System.Drawing.Point(268, 211);
            this.neProzentualerVorteil.Margin = new System.Windows.Forms.Padding(0);
            this.neProzentualerVorteil.MaskInput = "-nnn.nn\\%";
            this.neProzentualerVorteil.MaxValue = ((object)(100));
            this.neProzentualerVorteil.Name = "neProzentualerVorteil";
            this.neProzentualerVorteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neProzentualerVorteil.PromptChar = ' ';
            this.neProzentualerVorteil.ReadOnly = true;
            this.neProzentualerVorteil.Size = new System.Drawing.Size(68, 22);
            this.neProzentualerVorteil.TabIndex = 16;
            this.neProzentualerVorteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzentualerVorteil.TabStop = false;
            // 
            // neMinderaufwandFestdarlehen
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neMinderaufwandFestdarlehen.Appearance = appearance3;
            this.neMinderaufwandFestdarlehen.AutoSize = false;
            this.neMinderaufwandFestdarlehen.Location = new System.Drawing.Point(242, 185);
            this.neMinderaufwandFestdarlehen.MaskInput = "{currency:-9.2:c}";
            this.neMinderaufwandFestdarlehen.Name = "neMinderaufwandFestdarlehen";
            this.neMinderaufwandFestdarlehen.PromptChar = ' ';
            this.neMinderaufwandFestdarlehen.ReadOnly = true;
            this.neMinderaufwandFestdarlehen.Size = new System.Drawing.Size(94, 22);
            this.neMinderaufwandFestdarlehen.TabIndex = 15;
            this.neMinderaufwandFestdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinderaufwandFestdarlehen.TabStop = false;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(16, 162);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(84, 14);
            this.label5.TabIndex = 14;
            this.label5.Text = "= Nettoaufwand";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(13, 74);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(146, 14);
            this.label6.TabIndex = 13;
            this.label6.Text = "abzgl. Steuerabzug (Zinsen)";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(13, 48);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(107, 14);
            this.label7.TabIndex = 12;
            this.label7.Text = "zzgl. Summe Zinsen";
            // 
            // neNettoaufwandRentenversicherung
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoaufwandRentenversicherung.Appearance = appearance4;
            this.neNettoaufwandRentenversicherung.AutoSize = false;
            this.neNettoaufwandRentenversicherung.Location = new System.Drawing.Point(242, 159);
            this.neNettoaufwandRentenversicherung.MaskInput = "{currency:-9.2:c}";
            this.neNettoaufwandRentenversicherung.Name = "neNettoaufwandRentenversicherung";
            this.neNettoaufwandRentenversicherung.PromptChar = ' ';
            this.neNettoaufwandRentenversicherung.ReadOnly = true;
            this.neNettoaufwandRentenversicherung.Size = new System.Drawing.Size(94, 22);
            this.neNettoaufwandRentenversicherung.TabIndex = 11;
            this.neNettoaufwandRentenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoaufwandRentenversicherung.TabStop = false;
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = System.Drawing.Color.Black;
            this.panel1.Location = new System.Drawing.Point(16, 154);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(320, 1);
            this.panel1.TabIndex = 10;
            this.panel1.Tag = "ignore";
            // 
            // neSteuerabzugRentenversicherung
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerabzugRentenversicherung.Appearance = appearance5;
            this.neSteuerabzugRentenversicherung.AutoSize = false;
            this.neSteuerabzugRentenversicherung.Location = new System.Drawing.Point(242, 71);
            this.neSteuerabzugRentenversicherung.Name = "neSteuerabzugRentenversicherung";
            this.neSteuerabzugRentenversicherung.PromptChar = ' ';
            this.neSteuerabzugRentenversicherung.ReadOnly = true;
            this.neSteuerabzugRentenversicherung.Size = new System.Drawing.Size(94, 22);
            this.neSteuerabzugRentenversicherung.TabIndex = 7;
            this.neSteuerabzugRentenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerabzugRentenversicherung.TabStop = false;
            // 
            // neSummeZinsenRentenversicherung
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeZinsenRentenversicherung.Appearance = appearance6;
            this.neSummeZinsenRentenversicherung.AutoSize = false;
            this.neSummeZinsenRentenversicherung.Location = new System.Drawing.Point(242, 45);
            this.neSummeZinsenRentenversicherung.Name = "neSummeZinsenRentenversicherung";
            this.neSummeZinsenRentenversicherung.PromptChar = ' ';
            this.neSummeZinsenRentenversicherung.ReadOnly = true;
            this.neSummeZinsenRentenversicherung.Size = new System.Drawing.Size(94, 22);
            this.neSummeZinsenRentenversicherung.TabIndex = 6;
            this.neSummeZinsenRentenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeZinsenRentenversicherung.TabStop = false;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(13, 22);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(194, 14);
            this.label8.TabIndex = 5;
            this.label8.Text = "Summe Rentenversicherungsbeiträge";
            // 
            // neSummeTilgungenRentenversicherung
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeTilgungenRentenversicherung.Appearance = appearance7;
            this.neSummeTilgungenRentenversicherung.AutoSize = false;
            this.neSummeTilgungenRentenversicherung.Location = new System.Drawing.Point(242, 19);
            this.neSummeTilgungenRentenversicherung.Name = "neSummeTilgungenRentenversicherung";
            this.neSummeTilgungenRentenversicherung.PromptChar = ' ';
            this.neSummeTilgungenRentenversicherung.ReadOnly = true;
            this.neSummeTilgungenRentenversicherung.Size = new System.Drawing.Size(94, 22);
            this.neSummeTilgungenRentenversicherung.TabIndex = 4;
            this.neSummeTilgungenRentenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeTilgungenRentenversicherung.TabStop = false;
            // 
            // grpAnnuitaetenDarlehen
            // 
            this.grpAnnuitaetenDarlehen.Controls.Add(this.label13);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.label4);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.label3);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.label2);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.neNettoaufwandAnnuitaetenDarlehen);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.pnlStrich);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.neSteuerabzugAnnuitaet);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.neSummeZinsenAnnuitaet);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.label1);
            this.grpAnnuitaetenDarlehen.Controls.Add(this.neSummeTilgungenAnnuitaet);
            this.grpAnnuitaetenDarlehen.Location = new System.Drawing.Point(13, 22);
            this.grpAnnuitaetenDarlehen.Name = "grpAnnuitaetenDarlehen";
            this.grpAnnuitaetenDarlehen.Size = new System.Drawing.Size(349, 242);
            this.grpAnnuitaetenDarlehen.TabIndex = 0;
            this.grpAnnuitaetenDarlehen.Text = "Annuitätendarlehen";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(13, 100);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(320, 51);
            this.label13.TabIndex = 15;
            this.label13.Text = "Die Berechnungen beruhen auf der Annahme der Anerkennung von steuerlichen Abzügen" +
                " für geleistete Zinsen.";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(13, 162);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(84, 14);
            this.label4.TabIndex = 14;
            this.label4.Text = "= Nettoaufwand";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(13, 74);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(146, 14);
            this.label3.TabIndex = 13;
            this.label3.Text = "abzgl. Steuerabzug (Zinsen)";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(13, 48);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(107, 14);
            this.label2.TabIndex = 12;
            this.label2.Text = "zzgl. Summe Zinsen";
            // 
            // neNettoaufwandAnnuitaetenDarlehen
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoaufwandAnnuitaetenDarlehen.Appearance = appearance8;
            this.neNettoaufwandAnnuitaetenDarlehen.AutoSize = false;
            this.neNettoaufwandAnnuitaetenDarlehen.Location = new System.Drawing.Point(243, 159);
            this.neNettoaufwandAnnuitaetenDarlehen.MaskInput = "{currency:-9.2:c}";
            this.neNettoaufwandAnnuitaetenDarlehen.Name = "neNettoaufwandAnnuitaetenDarlehen";
            this.neNettoaufwandAnnuitaetenDarlehen.PromptChar = ' ';
            this.neNettoaufwandAnnuitaetenDarlehen.ReadOnly = true;
            this.neNettoaufwandAnnuitaetenDarlehen.Size = new System.Drawing.Size(94, 22);
            this.neNettoaufwandAnnuitaetenDarlehen.TabIndex = 11;
            this.neNettoaufwandAnnuitaetenDarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoaufwandAnnuitaetenDarlehen.TabStop = false;
            // 
            // pnlStrich
            // 
            this.pnlStrich.BackColorInternal = System.Drawing.Color.Black;
            this.pnlStrich.Location = new System.Drawing.Point(13, 154);
            this.pnlStrich.Name = "pnlStrich";
            this.pnlStrich.Size = new System.Drawing.Size(320, 1);
            this.pnlStrich.TabIndex = 10;
            this.pnlStrich.Tag = "ignore";
            // 
            // neSteuerabzugAnnuitaet
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerabzugAnnuitaet.Appearance = appearance9;
            this.neSteuerabzugAnnuitaet.AutoSize = false;
            this.neSteuerabzugAnnuitaet.Location = new System.Drawing.Point(243, 71);
            this.neSteuerabzugAnnuitaet.Name = "neSteuerabzugAnnuitaet";
            this.neSteuerabzugAnnuitaet.PromptChar = ' ';
            this.neSteuerabzugAnnuitaet.ReadOnly = true;
            this.neSteuerabzugAnnuitaet.Size = new System.Drawing.Size(94, 22);
            this.neSteuerabzugAnnuitaet.TabIndex = 7;
            this.neSteuerabzugAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerabzugAnnuitaet.TabStop = false;
            // 
            // neSummeZinsenAnnuitaet
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeZinsenAnnuitaet.Appearance = appearance10;
            this.neSummeZinsenAnnuitaet.AutoSize = false;
            this.neSummeZinsenAnnuitaet.Location = new System.Drawing.Point(243, 45);
            this.neSummeZinsenAnnuitaet.Name = "neSummeZinsenAnnuitaet";
            this.neSummeZinsenAnnuitaet.PromptChar = ' ';
            this.neSummeZinsenAnnuitaet.ReadOnly = true;
            this.neSummeZinsenAnnuitaet.Size = new System.Drawing.Size(94, 22);
            this.neSummeZinsenAnnuitaet.TabIndex = 6;
            this.neSummeZinsenAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeZinsenAnnuitaet.TabStop = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(13, 22);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(96, 14);
            this.label1.TabIndex = 5;
            this.label1.Text = "Summe Tilgungen";
            // 
            // neSummeTilgungenAnnuitaet
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeTilgungenAnnuitaet.Appearance = appearance11;
            this.neSummeTilgungenAnnuitaet.AutoSize = false;
            this.neSummeTilgungenAnnuitaet.Location = new System.Drawing.Point(243, 19);
            this.neSummeTilgungenAnnuitaet.Name = "neSummeTilgungenAnnuitaet";
            this.neSummeTilgungenAnnuitaet.PromptChar = ' ';
            this.neSummeTilgungenAnnuitaet.ReadOnly = true;
            this.neSummeTilgungenAnnuitaet.Size = new System.Drawing.Size(94, 22);
            this.neSummeTilgungenAnnuitaet.TabIndex = 4;
            this.neSummeTilgungenAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeTilgungenAnnuitaet.TabStop = false;
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpVergleich);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(798, 639);
            ((System.ComponentModel.ISupportInitialize)(this.grpVergleich)).EndInit();
            this.grpVergleich.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDetailinformationen)).EndInit();
            this.grpDetailinformationen.ResumeLayout(false);
            this.grpDetailinformationen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerVorteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinderaufwandFestdarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandRentenversicherung)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzugRentenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenRentenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungenRentenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnnuitaetenDarlehen)).EndInit();
            this.grpAnnuitaetenDarlehen.ResumeLayout(false);
            this.grpAnnuitaetenDarlehen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandAnnuitaetenDarlehen)).EndInit();
            this.pnlStrich.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzugAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungenAnnuitaet)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
