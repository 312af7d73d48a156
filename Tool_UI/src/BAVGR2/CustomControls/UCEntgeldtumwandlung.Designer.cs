namespace Tool_UI.BAVGR2.CustomControls
{
    partial class UCEntgeldtumwandlung
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                this.bindingAuswahlDurchfuehrungsweg.Dispose();
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBAVWeg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg = new System.Windows.Forms.BindingSource(this.components);
            this.grpNeueBAV = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAGZuschuss = new Common_UI.ButtonControls.InfoButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoInvest = new Common_UI.ButtonControls.InfoButton();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInvestitionUmwandlungspotential = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.infoUmwandlung = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.cbVorschlaege = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.calcAGZuschuss = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.chkVLUmwandlung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ucVorschlag1 = new UCVorschlagErfassung();
            this.ucVorschlag2 = new UCVorschlagErfassung();
            this.ucVorschlag3 = new UCVorschlagErfassung();
            this.ucEntgeldtumwandlungErgebnis1 = new UCEntgeldtumwandlungErgebnis();
            this.panelVLErstbezug = new Infragistics.Win.Misc.UltraPanel();
            this.neVLErstbezug = new Common_UI.Components.Input.CurrencyInput();
            this.infoErstbezug = new Common_UI.ButtonControls.InfoButton();
            this.labelErstbezugVL = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).BeginInit();
            this.grpNeueBAV.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkInvestitionUmwandlungspotential)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVorschlaege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVLUmwandlung)).BeginInit();
            this.panelVLErstbezug.ClientArea.SuspendLayout();
            this.panelVLErstbezug.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVLErstbezug)).BeginInit();
            this.SuspendLayout();
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 21);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(127, 23);
            this.label3.TabIndex = 12;
            this.label3.Text = "bAV-Weg";
            // 
            // cbBAVWeg
            // 
            this.cbBAVWeg.DataSource = this.bindingAuswahlDurchfuehrungsweg;
            this.cbBAVWeg.DisplayMember = "Value";
            this.cbBAVWeg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBAVWeg.Location = new System.Drawing.Point(139, 21);
            this.cbBAVWeg.Name = "cbBAVWeg";
            this.cbBAVWeg.Size = new System.Drawing.Size(170, 21);
            this.cbBAVWeg.TabIndex = 1;
            this.cbBAVWeg.ValueMember = "Key";
            this.cbBAVWeg.ValueChanged += new System.EventHandler(this.cbBAVWeg_SelectedIndexChanged);
            // 
            // bindingAuswahlDurchfuehrungsweg
            // 
            this.bindingAuswahlDurchfuehrungsweg.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // grpNeueBAV
            // 
            this.grpNeueBAV.Controls.Add(this.infoAGZuschuss);
            this.grpNeueBAV.Controls.Add(this.panel1);
            this.grpNeueBAV.Controls.Add(this.infoUmwandlung);
            this.grpNeueBAV.Controls.Add(this.label4);
            this.grpNeueBAV.Controls.Add(this.cbVorschlaege);
            this.grpNeueBAV.Controls.Add(this.label1);
            this.grpNeueBAV.Controls.Add(this.calcAGZuschuss);
            this.grpNeueBAV.Controls.Add(this.label2);
            this.grpNeueBAV.Controls.Add(this.chkVLUmwandlung);
            this.grpNeueBAV.Controls.Add(this.cbBAVWeg);
            this.grpNeueBAV.Controls.Add(this.label3);
            this.grpNeueBAV.Location = new System.Drawing.Point(0, 10);
            this.grpNeueBAV.Name = "grpNeueBAV";
            this.grpNeueBAV.Size = new System.Drawing.Size(318, 158);
            this.grpNeueBAV.TabIndex = 0;
            this.grpNeueBAV.Text = "Allgemeine Vorgaben";
            // 
            // infoAGZuschuss
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss.Appearance = appearance1;
            this.infoAGZuschuss.BackColorInternal = System.Drawing.Color.Red;
            this.infoAGZuschuss.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss.Location = new System.Drawing.Point(171, 126);
            this.infoAGZuschuss.Name = "infoAGZuschuss";
            this.infoAGZuschuss.Size = new System.Drawing.Size(22, 22);
            this.infoAGZuschuss.TabIndex = 326;
            this.infoAGZuschuss.TabStop = false;
            this.infoAGZuschuss.Tag = "infoButton";
            this.infoAGZuschuss.Click += new System.EventHandler(this.infoAGZuschuss_Click);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.infoInvest);
            this.panel1.ClientArea.Controls.Add(this.label5);
            this.panel1.ClientArea.Controls.Add(this.chkInvestitionUmwandlungspotential);
            this.panel1.Location = new System.Drawing.Point(6, 99);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(259, 22);
            this.panel1.TabIndex = 5;
            // 
            // infoInvest
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Appearance = appearance2;
            this.infoInvest.BackColorInternal = System.Drawing.Color.Red;
            this.infoInvest.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Location = new System.Drawing.Point(194, 0);
            this.infoInvest.Name = "infoInvest";
            this.infoInvest.Size = new System.Drawing.Size(22, 22);
            this.infoInvest.TabIndex = 325;
            this.infoInvest.TabStop = false;
            this.infoInvest.Tag = "infoButton";
            this.infoInvest.Click += new System.EventHandler(this.infoInvest_Click);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(187, 22);
            this.label5.TabIndex = 324;
            this.label5.Text = "Investition gewonnene Ersparnis";
            // 
            // chkInvestitionUmwandlungspotential
            // 
            this.chkInvestitionUmwandlungspotential.Location = new System.Drawing.Point(223, 0);
            this.chkInvestitionUmwandlungspotential.Name = "chkInvestitionUmwandlungspotential";
            this.chkInvestitionUmwandlungspotential.Size = new System.Drawing.Size(22, 22);
            this.chkInvestitionUmwandlungspotential.TabIndex = 323;
            this.chkInvestitionUmwandlungspotential.CheckedChanged += new System.EventHandler(this.chkInvestitionUmwandlungspotential_CheckedChanged);
            // 
            // infoUmwandlung
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Appearance = appearance3;
            this.infoUmwandlung.BackColorInternal = System.Drawing.Color.Red;
            this.infoUmwandlung.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Location = new System.Drawing.Point(200, 73);
            this.infoUmwandlung.Name = "infoUmwandlung";
            this.infoUmwandlung.Size = new System.Drawing.Size(22, 22);
            this.infoUmwandlung.TabIndex = 1;
            this.infoUmwandlung.TabStop = false;
            this.infoUmwandlung.Tag = "infoButton";
            this.infoUmwandlung.Click += new System.EventHandler(this.infoUmwandlung_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 73);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(187, 22);
            this.label4.TabIndex = 320;
            this.label4.Text = "Umwandlung von VL in bAV";
            // 
            // cbVorschlaege
            // 
            this.cbVorschlaege.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem1.DataValue = "1";
            valueListItem1.DisplayText = "1";
            valueListItem2.DataValue = "2";
            valueListItem2.DisplayText = "2";
            valueListItem3.DataValue = "3";
            valueListItem3.DisplayText = "3";
            this.cbVorschlaege.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbVorschlaege.Location = new System.Drawing.Point(229, 47);
            this.cbVorschlaege.Name = "cbVorschlaege";
            this.cbVorschlaege.Size = new System.Drawing.Size(80, 21);
            this.cbVorschlaege.TabIndex = 318;
            this.cbVorschlaege.ValueChanged += new System.EventHandler(this.cbVorschlaege_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 48);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(211, 23);
            this.label1.TabIndex = 319;
            this.label1.Text = "Anzahl Vorschläge";
            // 
            // calcAGZuschuss
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss.Appearance = appearance4;
            this.calcAGZuschuss.BackColorInternal = System.Drawing.Color.Blue;
            this.calcAGZuschuss.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss.Location = new System.Drawing.Point(200, 125);
            this.calcAGZuschuss.Name = "calcAGZuschuss";
            this.calcAGZuschuss.Size = new System.Drawing.Size(109, 25);
            this.calcAGZuschuss.TabIndex = 307;
            this.calcAGZuschuss.TabStop = false;
            this.calcAGZuschuss.Tag = "calcButtonBig";
            this.calcAGZuschuss.Text = "Erfassen";
            this.calcAGZuschuss.Click += new System.EventHandler(this.calcAGZuschuss_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 125);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(187, 22);
            this.label2.TabIndex = 317;
            this.label2.Text = "Arbeitgeber-Zuschuss";
            // 
            // chkVLUmwandlung
            // 
            this.chkVLUmwandlung.Location = new System.Drawing.Point(229, 73);
            this.chkVLUmwandlung.Name = "chkVLUmwandlung";
            this.chkVLUmwandlung.Size = new System.Drawing.Size(22, 22);
            this.chkVLUmwandlung.TabIndex = 2;
            this.chkVLUmwandlung.CheckedChanged += new System.EventHandler(this.chkVLUmwandlung_CheckedChanged);
            // 
            // ucVorschlag1
            // 
            this.ucVorschlag1.Location = new System.Drawing.Point(0, 175);
            this.ucVorschlag1.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag1.Name = "ucVorschlag1";
            this.ucVorschlag1.Size = new System.Drawing.Size(318, 58);
            this.ucVorschlag1.Style = null;
            this.ucVorschlag1.TabIndex = 1;
            this.ucVorschlag1.Tag = "transparent";
            // 
            // ucVorschlag2
            // 
            this.ucVorschlag2.Location = new System.Drawing.Point(0, 239);
            this.ucVorschlag2.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag2.Name = "ucVorschlag2";
            this.ucVorschlag2.Size = new System.Drawing.Size(318, 58);
            this.ucVorschlag2.Style = null;
            this.ucVorschlag2.TabIndex = 2;
            this.ucVorschlag2.Tag = "transparent";
            // 
            // ucVorschlag3
            // 
            this.ucVorschlag3.Location = new System.Drawing.Point(0, 303);
            this.ucVorschlag3.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlag3.Name = "ucVorschlag3";
            this.ucVorschlag3.Size = new System.Drawing.Size(318, 58);
            this.ucVorschlag3.Style = null;
            this.ucVorschlag3.TabIndex = 3;
            this.ucVorschlag3.Tag = "transparent";
            // 
            // ucEntgeldtumwandlungErgebnis1
            // 
            this.ucEntgeldtumwandlungErgebnis1.Location = new System.Drawing.Point(325, 5);
            this.ucEntgeldtumwandlungErgebnis1.Margin = new System.Windows.Forms.Padding(0);
            this.ucEntgeldtumwandlungErgebnis1.Name = "ucEntgeldtumwandlungErgebnis1";
            this.ucEntgeldtumwandlungErgebnis1.Size = new System.Drawing.Size(464, 532);
            this.ucEntgeldtumwandlungErgebnis1.Style = null;
            this.ucEntgeldtumwandlungErgebnis1.TabIndex = 4;
            this.ucEntgeldtumwandlungErgebnis1.Tag = "transparent";
            // 
            // panelVLErstbezug
            // 
            // 
            // panelVLErstbezug.ClientArea
            // 
            this.panelVLErstbezug.ClientArea.Controls.Add(this.neVLErstbezug);
            this.panelVLErstbezug.ClientArea.Controls.Add(this.infoErstbezug);
            this.panelVLErstbezug.ClientArea.Controls.Add(this.labelErstbezugVL);
            this.panelVLErstbezug.Location = new System.Drawing.Point(6, 110);
            this.panelVLErstbezug.Name = "panelVLErstbezug";
            this.panelVLErstbezug.Size = new System.Drawing.Size(308, 22);
            this.panelVLErstbezug.TabIndex = 6;
            this.panelVLErstbezug.Visible = false;
            // 
            // neVLErstbezug
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLErstbezug.Appearance = appearance5;
            this.neVLErstbezug.AutoSize = false;
            this.neVLErstbezug.Location = new System.Drawing.Point(223, 0);
            this.neVLErstbezug.Name = "neVLErstbezug";
            this.neVLErstbezug.PromptChar = ' ';
            this.neVLErstbezug.Size = new System.Drawing.Size(80, 22);
            this.neVLErstbezug.TabIndex = 326;
            this.neVLErstbezug.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLErstbezug.ValueChanged += new System.EventHandler(this.neVLErstbezug_ValueChanged);
            // 
            // infoErstbezug
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoErstbezug.Appearance = appearance6;
            this.infoErstbezug.BackColorInternal = System.Drawing.Color.Red;
            this.infoErstbezug.ForeColor = System.Drawing.Color.Red;
            this.infoErstbezug.Location = new System.Drawing.Point(194, 0);
            this.infoErstbezug.Name = "infoErstbezug";
            this.infoErstbezug.Size = new System.Drawing.Size(22, 22);
            this.infoErstbezug.TabIndex = 325;
            this.infoErstbezug.TabStop = false;
            this.infoErstbezug.Tag = "infoButton";
            this.infoErstbezug.Click += new System.EventHandler(this.infoErstbezug_Click);
            // 
            // labelErstbezugVL
            // 
            this.labelErstbezugVL.Location = new System.Drawing.Point(0, 0);
            this.labelErstbezugVL.Name = "labelErstbezugVL";
            this.labelErstbezugVL.Size = new System.Drawing.Size(187, 22);
            this.labelErstbezugVL.TabIndex = 324;
            this.labelErstbezugVL.Text = "AG-Zuschuss VL (Erstbezug)";
            // 
            // UCEntgeldtumwandlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panelVLErstbezug);
            this.Controls.Add(this.ucEntgeldtumwandlungErgebnis1);
            this.Controls.Add(this.ucVorschlag3);
            this.Controls.Add(this.ucVorschlag2);
            this.Controls.Add(this.ucVorschlag1);
            this.Controls.Add(this.grpNeueBAV);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCEntgeldtumwandlung";
            this.Size = new System.Drawing.Size(793, 539);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).EndInit();
            this.grpNeueBAV.ResumeLayout(false);
            this.grpNeueBAV.PerformLayout();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkInvestitionUmwandlungspotential)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVorschlaege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVLUmwandlung)).EndInit();
            this.panelVLErstbezug.ClientArea.ResumeLayout(false);
            this.panelVLErstbezug.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVLErstbezug)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBAVWeg;
        private Infragistics.Win.Misc.UltraGroupBox grpNeueBAV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVLUmwandlung;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected System.Windows.Forms.BindingSource bindingAuswahlDurchfuehrungsweg;
        private Common_UI.ButtonControls.CalcButton calcAGZuschuss;
        private Common_UI.ButtonControls.InfoButton infoUmwandlung;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbVorschlaege;
        private Infragistics.Win.Misc.UltraLabel label1;
        public UCVorschlagErfassung ucVorschlag1;
        public UCVorschlagErfassung ucVorschlag2;
        public UCVorschlagErfassung ucVorschlag3;
        private UCEntgeldtumwandlungErgebnis ucEntgeldtumwandlungErgebnis1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.ButtonControls.InfoButton infoInvest;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInvestitionUmwandlungspotential;
        private Infragistics.Win.Misc.UltraPanel panelVLErstbezug;
        private Common_UI.ButtonControls.InfoButton infoErstbezug;
        private Infragistics.Win.Misc.UltraLabel labelErstbezugVL;
        private Common_UI.Components.Input.CurrencyInput neVLErstbezug;
        private Common_UI.ButtonControls.InfoButton infoAGZuschuss;
    }
}
