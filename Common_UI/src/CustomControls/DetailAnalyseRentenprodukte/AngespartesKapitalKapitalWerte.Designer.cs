namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    partial class AngespartesKapitalKapitalWerte
    {
        private System.ComponentModel.IContainer components;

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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neAbzglSteuerVorabpauschale = new Common_UI.Components.Input.CurrencyInput();
            this.labelAbzglSteuerVorabpauschale = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung = new Common_UI.Components.Input.CurrencyInput();
            this.labelSteuerpflErtraegeNachTeilfreistellung = new Infragistics.Win.Misc.UltraLabel();
            this.neTeilfreistellung = new Common_UI.Components.Input.PercentageInput();
            this.labelTeilfreistellung = new Infragistics.Win.Misc.UltraLabel();
            this.neSummeVorabpauschale = new Common_UI.Components.Input.CurrencyInput();
            this.labelSummeVorabpauschale = new Infragistics.Win.Misc.UltraLabel();
            this.btnInfoSteuerfreieErtraege = new Common_UI.ButtonControls.InfoButton();
            this.btnSteuerErtragInfo = new Common_UI.ButtonControls.InfoButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.neAuszahlungNachSteuern1 = new Common_UI.Components.Input.CurrencyInput();
            this.neAbgeltungssteuersatz = new Common_UI.Components.Input.PercentageInput();
            this.neSteuerabschlag = new Common_UI.Components.Input.CurrencyInput();
            this.neSteuerpflichtigeErtraege = new Common_UI.Components.Input.CurrencyInput();
            this.neBeitraegeAb2009 = new Common_UI.Components.Input.CurrencyInput();
            this.neAnsparungenVor2009 = new Common_UI.Components.Input.CurrencyInput();
            this.neAngespartesKapital2 = new Common_UI.Components.Input.CurrencyInput();
            this.neAngespartesKapital1 = new Common_UI.Components.Input.CurrencyInput();
            this.labelAuszahlungNachSteuern1 = new Infragistics.Win.Misc.UltraLabel();
            this.labelSteuerabschlag = new Infragistics.Win.Misc.UltraLabel();
            this.labelAbgeltungssteuersatz = new Infragistics.Win.Misc.UltraLabel();
            this.labelSteuerpflichtigeErtraege = new Infragistics.Win.Misc.UltraLabel();
            this.labelBeitraegeAb2009 = new Infragistics.Win.Misc.UltraLabel();
            this.labelAnsparungenVor2009 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pieChart3DAngespartesKapitalKapitalprodukte1 = new Common_Base.Charting.PieChart3D.PieChart3DAngespartesKapitalKapitalprodukte();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.neErtraegeNachSteuern = new Common_UI.Components.Input.CurrencyInput();
            this.neGeleisteteBeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.neAuszahlungNachSteuern2 = new Common_UI.Components.Input.CurrencyInput();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAbzglSteuerVorabpauschale)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraegeNachTeilfreistellung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neTeilfreistellung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeVorabpauschale)).BeginInit();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbgeltungssteuersatz)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabschlag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeAb2009)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnsparungenVor2009)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapitalKapitalprodukte1)).BeginInit();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neErtraegeNachSteuern)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeleisteteBeitraege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern2)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neAbzglSteuerVorabpauschale);
            this.groupBox1.Controls.Add(this.labelAbzglSteuerVorabpauschale);
            this.groupBox1.Controls.Add(this.neSteuerpflichtigeErtraegeNachTeilfreistellung);
            this.groupBox1.Controls.Add(this.labelSteuerpflErtraegeNachTeilfreistellung);
            this.groupBox1.Controls.Add(this.neTeilfreistellung);
            this.groupBox1.Controls.Add(this.labelTeilfreistellung);
            this.groupBox1.Controls.Add(this.neSummeVorabpauschale);
            this.groupBox1.Controls.Add(this.labelSummeVorabpauschale);
            this.groupBox1.Controls.Add(this.btnInfoSteuerfreieErtraege);
            this.groupBox1.Controls.Add(this.btnSteuerErtragInfo);
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.neAuszahlungNachSteuern1);
            this.groupBox1.Controls.Add(this.neAbgeltungssteuersatz);
            this.groupBox1.Controls.Add(this.neSteuerabschlag);
            this.groupBox1.Controls.Add(this.neSteuerpflichtigeErtraege);
            this.groupBox1.Controls.Add(this.neBeitraegeAb2009);
            this.groupBox1.Controls.Add(this.neAnsparungenVor2009);
            this.groupBox1.Controls.Add(this.neAngespartesKapital2);
            this.groupBox1.Controls.Add(this.neAngespartesKapital1);
            this.groupBox1.Controls.Add(this.labelAuszahlungNachSteuern1);
            this.groupBox1.Controls.Add(this.labelSteuerabschlag);
            this.groupBox1.Controls.Add(this.labelAbgeltungssteuersatz);
            this.groupBox1.Controls.Add(this.labelSteuerpflichtigeErtraege);
            this.groupBox1.Controls.Add(this.labelBeitraegeAb2009);
            this.groupBox1.Controls.Add(this.labelAnsparungenVor2009);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(3, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(530, 404);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Berechnung der Kapitalauszahlung nach Steuern";
            // 
            // neAbzglSteuerVorabpauschale
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbzglSteuerVorabpauschale.Appearance = appearance1;
            this.neAbzglSteuerVorabpauschale.AutoSize = false;
            this.neAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(420, 303);
            this.neAbzglSteuerVorabpauschale.MaskInput = "{currency:-9.2}";
            this.neAbzglSteuerVorabpauschale.Name = "neAbzglSteuerVorabpauschale";
            this.neAbzglSteuerVorabpauschale.PromptChar = ' ';
            this.neAbzglSteuerVorabpauschale.ReadOnly = true;
            this.neAbzglSteuerVorabpauschale.Size = new System.Drawing.Size(100, 22);
            this.neAbzglSteuerVorabpauschale.TabIndex = 38;
            this.neAbzglSteuerVorabpauschale.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbzglSteuerVorabpauschale.TabStop = false;
            // 
            // labelAbzglSteuerVorabpauschale
            // 
            this.labelAbzglSteuerVorabpauschale.Location = new System.Drawing.Point(8, 308);
            this.labelAbzglSteuerVorabpauschale.Name = "labelAbzglSteuerVorabpauschale";
            this.labelAbzglSteuerVorabpauschale.Size = new System.Drawing.Size(355, 22);
            this.labelAbzglSteuerVorabpauschale.TabIndex = 37;
            this.labelAbzglSteuerVorabpauschale.Text = "abzgl. gezahlte Steuer auf Vorabpausch. aus Privatverm.";
            // 
            // neSteuerpflichtigeErtraegeNachTeilfreistellung
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Appearance = appearance2;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.AutoSize = false;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(317, 218);
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.MaskInput = "{currency:-9.2}";
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Name = "neSteuerpflichtigeErtraegeNachTeilfreistellung";
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.PromptChar = ' ';
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.ReadOnly = true;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.Size = new System.Drawing.Size(100, 22);
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabIndex = 36;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerpflichtigeErtraegeNachTeilfreistellung.TabStop = false;
            // 
            // labelSteuerpflErtraegeNachTeilfreistellung
            // 
            this.labelSteuerpflErtraegeNachTeilfreistellung.Location = new System.Drawing.Point(26, 223);
            this.labelSteuerpflErtraegeNachTeilfreistellung.Name = "labelSteuerpflErtraegeNachTeilfreistellung";
            this.labelSteuerpflErtraegeNachTeilfreistellung.Size = new System.Drawing.Size(272, 22);
            this.labelSteuerpflErtraegeNachTeilfreistellung.TabIndex = 35;
            this.labelSteuerpflErtraegeNachTeilfreistellung.Text = "= steuerpflichtige Erträge nach Teilfreistellung";
            // 
            // neTeilfreistellung
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neTeilfreistellung.Appearance = appearance3;
            this.neTeilfreistellung.AutoSize = false;
            this.neTeilfreistellung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neTeilfreistellung.DataFilter = percentageDataFilter1;
            this.neTeilfreistellung.Location = new System.Drawing.Point(317, 191);
            this.neTeilfreistellung.Margin = new System.Windows.Forms.Padding(0);
            this.neTeilfreistellung.MaskInput = "nnn.nn\\%";
            this.neTeilfreistellung.MaxValue = 100;
            this.neTeilfreistellung.Name = "neTeilfreistellung";
            this.neTeilfreistellung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neTeilfreistellung.PromptChar = ' ';
            this.neTeilfreistellung.ReadOnly = true;
            this.neTeilfreistellung.Size = new System.Drawing.Size(100, 22);
            this.neTeilfreistellung.TabIndex = 34;
            this.neTeilfreistellung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neTeilfreistellung.TabStop = false;
            // 
            // labelTeilfreistellung
            // 
            this.labelTeilfreistellung.Location = new System.Drawing.Point(26, 196);
            this.labelTeilfreistellung.Name = "labelTeilfreistellung";
            this.labelTeilfreistellung.Size = new System.Drawing.Size(272, 22);
            this.labelTeilfreistellung.TabIndex = 33;
            this.labelTeilfreistellung.Text = "Teilfreistellung";
            // 
            // neSummeVorabpauschale
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeVorabpauschale.Appearance = appearance4;
            this.neSummeVorabpauschale.AutoSize = false;
            this.neSummeVorabpauschale.Location = new System.Drawing.Point(317, 121);
            this.neSummeVorabpauschale.MaskInput = "{currency:-9.2}";
            this.neSummeVorabpauschale.Name = "neSummeVorabpauschale";
            this.neSummeVorabpauschale.PromptChar = ' ';
            this.neSummeVorabpauschale.ReadOnly = true;
            this.neSummeVorabpauschale.Size = new System.Drawing.Size(100, 22);
            this.neSummeVorabpauschale.TabIndex = 32;
            this.neSummeVorabpauschale.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeVorabpauschale.TabStop = false;
            // 
            // labelSummeVorabpauschale
            // 
            this.labelSummeVorabpauschale.Location = new System.Drawing.Point(26, 126);
            this.labelSummeVorabpauschale.Name = "labelSummeVorabpauschale";
            this.labelSummeVorabpauschale.Size = new System.Drawing.Size(272, 22);
            this.labelSummeVorabpauschale.TabIndex = 31;
            this.labelSummeVorabpauschale.Text = "abzgl. besteuerte Vorabpauschale";
            // 
            // btnInfoSteuerfreieErtraege
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.btnInfoSteuerfreieErtraege.Appearance = appearance5;
            this.btnInfoSteuerfreieErtraege.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoSteuerfreieErtraege.ForeColor = System.Drawing.Color.Red;
            this.btnInfoSteuerfreieErtraege.Location = new System.Drawing.Point(290, 94);
            this.btnInfoSteuerfreieErtraege.Name = "btnInfoSteuerfreieErtraege";
            this.btnInfoSteuerfreieErtraege.Size = new System.Drawing.Size(22, 22);
            this.btnInfoSteuerfreieErtraege.TabIndex = 30;
            this.btnInfoSteuerfreieErtraege.TabStop = false;
            this.btnInfoSteuerfreieErtraege.Tag = "infoButton";
            this.btnInfoSteuerfreieErtraege.Visible = false;
            this.btnInfoSteuerfreieErtraege.Click += new System.EventHandler(this.btnInfoSteuerfreieErtraege_Click);
            // 
            // btnSteuerErtragInfo
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.btnSteuerErtragInfo.Appearance = appearance6;
            this.btnSteuerErtragInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnSteuerErtragInfo.ForeColor = System.Drawing.Color.Red;
            this.btnSteuerErtragInfo.Location = new System.Drawing.Point(290, 245);
            this.btnSteuerErtragInfo.Name = "btnSteuerErtragInfo";
            this.btnSteuerErtragInfo.Size = new System.Drawing.Size(22, 22);
            this.btnSteuerErtragInfo.TabIndex = 29;
            this.btnSteuerErtragInfo.TabStop = false;
            this.btnSteuerErtragInfo.Tag = "infoButton";
            this.btnSteuerErtragInfo.Visible = false;
            this.btnSteuerErtragInfo.Click += new System.EventHandler(this.btnSteuerErtragInfo_Click);
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(6, 335);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(515, 1);
            this.panel2.TabIndex = 28;
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(26, 153);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(391, 1);
            this.panel1.TabIndex = 27;
            // 
            // neAuszahlungNachSteuern1
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAuszahlungNachSteuern1.Appearance = appearance7;
            this.neAuszahlungNachSteuern1.AutoSize = false;
            this.neAuszahlungNachSteuern1.Location = new System.Drawing.Point(420, 347);
            this.neAuszahlungNachSteuern1.MaskInput = "{currency:-9.2}";
            this.neAuszahlungNachSteuern1.Name = "neAuszahlungNachSteuern1";
            this.neAuszahlungNachSteuern1.PromptChar = ' ';
            this.neAuszahlungNachSteuern1.ReadOnly = true;
            this.neAuszahlungNachSteuern1.Size = new System.Drawing.Size(100, 22);
            this.neAuszahlungNachSteuern1.TabIndex = 26;
            this.neAuszahlungNachSteuern1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAuszahlungNachSteuern1.TabStop = false;
            // 
            // neAbgeltungssteuersatz
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbgeltungssteuersatz.Appearance = appearance8;
            this.neAbgeltungssteuersatz.AutoSize = false;
            this.neAbgeltungssteuersatz.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbgeltungssteuersatz.DataFilter = percentageDataFilter2;
            this.neAbgeltungssteuersatz.Location = new System.Drawing.Point(317, 245);
            this.neAbgeltungssteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.neAbgeltungssteuersatz.MaskInput = "nnn.nn\\%";
            this.neAbgeltungssteuersatz.MaxValue = 100;
            this.neAbgeltungssteuersatz.Name = "neAbgeltungssteuersatz";
            this.neAbgeltungssteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbgeltungssteuersatz.PromptChar = ' ';
            this.neAbgeltungssteuersatz.ReadOnly = true;
            this.neAbgeltungssteuersatz.Size = new System.Drawing.Size(100, 22);
            this.neAbgeltungssteuersatz.TabIndex = 25;
            this.neAbgeltungssteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbgeltungssteuersatz.TabStop = false;
            // 
            // neSteuerabschlag
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerabschlag.Appearance = appearance9;
            this.neSteuerabschlag.AutoSize = false;
            this.neSteuerabschlag.Location = new System.Drawing.Point(420, 275);
            this.neSteuerabschlag.MaskInput = "{currency:-9.2}";
            this.neSteuerabschlag.Name = "neSteuerabschlag";
            this.neSteuerabschlag.PromptChar = ' ';
            this.neSteuerabschlag.ReadOnly = true;
            this.neSteuerabschlag.Size = new System.Drawing.Size(100, 22);
            this.neSteuerabschlag.TabIndex = 24;
            this.neSteuerabschlag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerabschlag.TabStop = false;
            // 
            // neSteuerpflichtigeErtraege
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerpflichtigeErtraege.Appearance = appearance10;
            this.neSteuerpflichtigeErtraege.AutoSize = false;
            this.neSteuerpflichtigeErtraege.Location = new System.Drawing.Point(317, 164);
            this.neSteuerpflichtigeErtraege.MaskInput = "{currency:-9.2}";
            this.neSteuerpflichtigeErtraege.Name = "neSteuerpflichtigeErtraege";
            this.neSteuerpflichtigeErtraege.PromptChar = ' ';
            this.neSteuerpflichtigeErtraege.ReadOnly = true;
            this.neSteuerpflichtigeErtraege.Size = new System.Drawing.Size(100, 22);
            this.neSteuerpflichtigeErtraege.TabIndex = 23;
            this.neSteuerpflichtigeErtraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerpflichtigeErtraege.TabStop = false;
            // 
            // neBeitraegeAb2009
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitraegeAb2009.Appearance = appearance11;
            this.neBeitraegeAb2009.AutoSize = false;
            this.neBeitraegeAb2009.Location = new System.Drawing.Point(317, 94);
            this.neBeitraegeAb2009.MaskInput = "{currency:-9.2}";
            this.neBeitraegeAb2009.Name = "neBeitraegeAb2009";
            this.neBeitraegeAb2009.PromptChar = ' ';
            this.neBeitraegeAb2009.ReadOnly = true;
            this.neBeitraegeAb2009.Size = new System.Drawing.Size(100, 22);
            this.neBeitraegeAb2009.TabIndex = 21;
            this.neBeitraegeAb2009.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitraegeAb2009.TabStop = false;
            // 
            // neAnsparungenVor2009
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAnsparungenVor2009.Appearance = appearance12;
            this.neAnsparungenVor2009.AutoSize = false;
            this.neAnsparungenVor2009.Location = new System.Drawing.Point(317, 68);
            this.neAnsparungenVor2009.MaskInput = "{currency:-9.2}";
            this.neAnsparungenVor2009.Name = "neAnsparungenVor2009";
            this.neAnsparungenVor2009.PromptChar = ' ';
            this.neAnsparungenVor2009.ReadOnly = true;
            this.neAnsparungenVor2009.Size = new System.Drawing.Size(100, 22);
            this.neAnsparungenVor2009.TabIndex = 20;
            this.neAnsparungenVor2009.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnsparungenVor2009.TabStop = false;
            // 
            // neAngespartesKapital2
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngespartesKapital2.Appearance = appearance13;
            this.neAngespartesKapital2.AutoSize = false;
            this.neAngespartesKapital2.Location = new System.Drawing.Point(317, 42);
            this.neAngespartesKapital2.MaskInput = "{currency:-9.2}";
            this.neAngespartesKapital2.Name = "neAngespartesKapital2";
            this.neAngespartesKapital2.PromptChar = ' ';
            this.neAngespartesKapital2.ReadOnly = true;
            this.neAngespartesKapital2.Size = new System.Drawing.Size(100, 22);
            this.neAngespartesKapital2.TabIndex = 19;
            this.neAngespartesKapital2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngespartesKapital2.TabStop = false;
            // 
            // neAngespartesKapital1
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngespartesKapital1.Appearance = appearance14;
            this.neAngespartesKapital1.AutoSize = false;
            this.neAngespartesKapital1.Location = new System.Drawing.Point(420, 15);
            this.neAngespartesKapital1.MaskInput = "{currency:-9.2}";
            this.neAngespartesKapital1.Name = "neAngespartesKapital1";
            this.neAngespartesKapital1.PromptChar = ' ';
            this.neAngespartesKapital1.ReadOnly = true;
            this.neAngespartesKapital1.Size = new System.Drawing.Size(100, 22);
            this.neAngespartesKapital1.TabIndex = 18;
            this.neAngespartesKapital1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngespartesKapital1.TabStop = false;
            // 
            // labelAuszahlungNachSteuern1
            // 
            this.labelAuszahlungNachSteuern1.Location = new System.Drawing.Point(8, 347);
            this.labelAuszahlungNachSteuern1.Name = "labelAuszahlungNachSteuern1";
            this.labelAuszahlungNachSteuern1.Size = new System.Drawing.Size(292, 22);
            this.labelAuszahlungNachSteuern1.TabIndex = 8;
            this.labelAuszahlungNachSteuern1.Text = "= Kapitalauszahlung nach Steuern";
            // 
            // labelSteuerabschlag
            // 
            this.labelSteuerabschlag.Location = new System.Drawing.Point(8, 280);
            this.labelSteuerabschlag.Name = "labelSteuerabschlag";
            this.labelSteuerabschlag.Size = new System.Drawing.Size(340, 22);
            this.labelSteuerabschlag.TabIndex = 7;
            this.labelSteuerabschlag.Text = "abzgl. Steuerabschlag";
            // 
            // labelAbgeltungssteuersatz
            // 
            this.labelAbgeltungssteuersatz.Location = new System.Drawing.Point(26, 250);
            this.labelAbgeltungssteuersatz.Name = "labelAbgeltungssteuersatz";
            this.labelAbgeltungssteuersatz.Size = new System.Drawing.Size(258, 22);
            this.labelAbgeltungssteuersatz.TabIndex = 6;
            this.labelAbgeltungssteuersatz.Text = "x Abgeltungsteuersatz (inkl. SolZ und KiSt)";
            // 
            // labelSteuerpflichtigeErtraege
            // 
            this.labelSteuerpflichtigeErtraege.Location = new System.Drawing.Point(26, 169);
            this.labelSteuerpflichtigeErtraege.Name = "labelSteuerpflichtigeErtraege";
            this.labelSteuerpflichtigeErtraege.Size = new System.Drawing.Size(272, 22);
            this.labelSteuerpflichtigeErtraege.TabIndex = 5;
            this.labelSteuerpflichtigeErtraege.Text = "= steuerpflichtige Erträge";
            // 
            // labelBeitraegeAb2009
            // 
            this.labelBeitraegeAb2009.Location = new System.Drawing.Point(26, 99);
            this.labelBeitraegeAb2009.Name = "labelBeitraegeAb2009";
            this.labelBeitraegeAb2009.Size = new System.Drawing.Size(258, 22);
            this.labelBeitraegeAb2009.TabIndex = 3;
            this.labelBeitraegeAb2009.Text = "abzgl. geleistete Beiträge";
            // 
            // labelAnsparungenVor2009
            // 
            this.labelAnsparungenVor2009.Location = new System.Drawing.Point(26, 73);
            this.labelAnsparungenVor2009.Name = "labelAnsparungenVor2009";
            this.labelAnsparungenVor2009.Size = new System.Drawing.Size(272, 22);
            this.labelAnsparungenVor2009.TabIndex = 2;
            this.labelAnsparungenVor2009.Text = "abzgl. Kapital aus Ansparungen";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(26, 47);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(272, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Kapital vor Steuerabschlag auf Auszahlung";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(340, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Angespartes Kapital zu Rentenbeginn";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.pieChart3DAngespartesKapitalKapitalprodukte1);
            this.groupBox2.Controls.Add(this.panel3);
            this.groupBox2.Controls.Add(this.neErtraegeNachSteuern);
            this.groupBox2.Controls.Add(this.neGeleisteteBeitraege);
            this.groupBox2.Controls.Add(this.neAuszahlungNachSteuern2);
            this.groupBox2.Controls.Add(this.label12);
            this.groupBox2.Controls.Add(this.label11);
            this.groupBox2.Controls.Add(this.label10);
            this.groupBox2.Location = new System.Drawing.Point(539, 3);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(361, 404);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.Text = "Berechnung der Erträge nach Steuern";
            // 
            // pieChart3DAngespartesKapitalKapitalprodukte1
            // 
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.PE = paintElement1;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Labels.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.X2.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Labels.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Y2.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Labels.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Axis.Z2.Visible = false;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pieChart3DAngespartesKapitalKapitalprodukte1.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Location = new System.Drawing.Point(9, 114);
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Name = "pieChart3DAngespartesKapitalKapitalprodukte1";
            this.pieChart3DAngespartesKapitalKapitalprodukte1.Size = new System.Drawing.Size(346, 247);
            this.pieChart3DAngespartesKapitalKapitalprodukte1.TabIndex = 32;
            // 
            // panel3
            // 
            this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel3.Location = new System.Drawing.Point(6, 71);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(341, 1);
            this.panel3.TabIndex = 30;
            // 
            // neErtraegeNachSteuern
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neErtraegeNachSteuern.Appearance = appearance15;
            this.neErtraegeNachSteuern.AutoSize = false;
            this.neErtraegeNachSteuern.Location = new System.Drawing.Point(248, 79);
            this.neErtraegeNachSteuern.MaskInput = "{currency:-9.2}";
            this.neErtraegeNachSteuern.Name = "neErtraegeNachSteuern";
            this.neErtraegeNachSteuern.PromptChar = ' ';
            this.neErtraegeNachSteuern.ReadOnly = true;
            this.neErtraegeNachSteuern.Size = new System.Drawing.Size(100, 22);
            this.neErtraegeNachSteuern.TabIndex = 29;
            this.neErtraegeNachSteuern.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neErtraegeNachSteuern.TabStop = false;
            // 
            // neGeleisteteBeitraege
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGeleisteteBeitraege.Appearance = appearance16;
            this.neGeleisteteBeitraege.AutoSize = false;
            this.neGeleisteteBeitraege.Location = new System.Drawing.Point(248, 41);
            this.neGeleisteteBeitraege.MaskInput = "{currency:-9.2}";
            this.neGeleisteteBeitraege.Name = "neGeleisteteBeitraege";
            this.neGeleisteteBeitraege.PromptChar = ' ';
            this.neGeleisteteBeitraege.ReadOnly = true;
            this.neGeleisteteBeitraege.Size = new System.Drawing.Size(100, 22);
            this.neGeleisteteBeitraege.TabIndex = 28;
            this.neGeleisteteBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGeleisteteBeitraege.TabStop = false;
            // 
            // neAuszahlungNachSteuern2
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAuszahlungNachSteuern2.Appearance = appearance17;
            this.neAuszahlungNachSteuern2.AutoSize = false;
            this.neAuszahlungNachSteuern2.Location = new System.Drawing.Point(248, 15);
            this.neAuszahlungNachSteuern2.MaskInput = "{currency:-9.2}";
            this.neAuszahlungNachSteuern2.Name = "neAuszahlungNachSteuern2";
            this.neAuszahlungNachSteuern2.PromptChar = ' ';
            this.neAuszahlungNachSteuern2.ReadOnly = true;
            this.neAuszahlungNachSteuern2.Size = new System.Drawing.Size(100, 22);
            this.neAuszahlungNachSteuern2.TabIndex = 27;
            this.neAuszahlungNachSteuern2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAuszahlungNachSteuern2.TabStop = false;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(6, 79);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(331, 22);
            this.label12.TabIndex = 9;
            this.label12.Text = "= Erträge nach Steuern";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(6, 41);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(333, 22);
            this.label11.TabIndex = 8;
            this.label11.Text = "abzgl. geleistete Beiträge";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(6, 15);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(332, 22);
            this.label10.TabIndex = 7;
            this.label10.Text = "Kapitalauszahlung nach Steuern";
            // 
            // AngespartesKapitalKapitalWerte
            // 
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "AngespartesKapitalKapitalWerte";
            this.Size = new System.Drawing.Size(903, 419);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAbzglSteuerVorabpauschale)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraegeNachTeilfreistellung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neTeilfreistellung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeVorabpauschale)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbgeltungssteuersatz)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabschlag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerpflichtigeErtraege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitraegeAb2009)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnsparungenVor2009)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngespartesKapital1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DAngespartesKapitalKapitalprodukte1)).EndInit();
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neErtraegeNachSteuern)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGeleisteteBeitraege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungNachSteuern2)).EndInit();
            this.ResumeLayout(false);

        }

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel labelAbgeltungssteuersatz;
        private Infragistics.Win.Misc.UltraLabel labelSteuerpflichtigeErtraege;
        private Infragistics.Win.Misc.UltraLabel labelBeitraegeAb2009;
        private Infragistics.Win.Misc.UltraLabel labelAnsparungenVor2009;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel labelAuszahlungNachSteuern1;
        private Infragistics.Win.Misc.UltraLabel labelSteuerabschlag;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label10;
        protected Common_UI.Components.Input.CurrencyInput neAuszahlungNachSteuern1;
        protected Common_UI.Components.Input.PercentageInput neAbgeltungssteuersatz;
        protected Common_UI.Components.Input.CurrencyInput neSteuerabschlag;
        protected Common_UI.Components.Input.CurrencyInput neSteuerpflichtigeErtraege;
        protected Common_UI.Components.Input.CurrencyInput neBeitraegeAb2009;
        protected Common_UI.Components.Input.CurrencyInput neAnsparungenVor2009;
        protected Common_UI.Components.Input.CurrencyInput neAngespartesKapital2;
        protected Common_UI.Components.Input.CurrencyInput neAngespartesKapital1;
        protected Common_UI.Components.Input.CurrencyInput neErtraegeNachSteuern;
        protected Common_UI.Components.Input.CurrencyInput neGeleisteteBeitraege;
        protected Common_UI.Components.Input.CurrencyInput neAuszahlungNachSteuern2;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel3;
        public Common_UI.ButtonControls.InfoButton btnSteuerErtragInfo;
        public Common_UI.ButtonControls.InfoButton btnInfoSteuerfreieErtraege;
        private Common_Base.Charting.PieChart3D.PieChart3DAngespartesKapitalKapitalprodukte pieChart3DAngespartesKapitalKapitalprodukte1;
        protected Common_UI.Components.Input.CurrencyInput neSummeVorabpauschale;
        private Infragistics.Win.Misc.UltraLabel labelSummeVorabpauschale;
        protected Common_UI.Components.Input.PercentageInput neTeilfreistellung;
        private Infragistics.Win.Misc.UltraLabel labelTeilfreistellung;
        protected Common_UI.Components.Input.CurrencyInput neSteuerpflichtigeErtraegeNachTeilfreistellung;
        private Infragistics.Win.Misc.UltraLabel labelSteuerpflErtraegeNachTeilfreistellung;
        protected Common_UI.Components.Input.CurrencyInput neAbzglSteuerVorabpauschale;
        private Infragistics.Win.Misc.UltraLabel labelAbzglSteuerVorabpauschale;
    }
}
