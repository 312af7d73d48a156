namespace Tool_UI.BAVGR2.CustomControls
{
    partial class UCEntgeldtumwandlung3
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBAVWeg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg = new System.Windows.Forms.BindingSource(this.components);
            this.grpNeueBAV = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAGZuschuss = new Common_UI.ButtonControls.InfoButton();
            this.calcAGZuschuss = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ucEntgeldtumwandlungErgebnis1 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlungErgebnis();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoUmwandlung = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoInvest = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.infoBeitragsvorgabe = new Common_UI.ButtonControls.InfoButton();
            this.cbEntgeldumwandlung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neEntgeltumwandlungVorgegeben = new Common_UI.Components.Input.CurrencyInput();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).BeginInit();
            this.grpNeueBAV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben)).BeginInit();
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
            this.grpNeueBAV.Controls.Add(this.calcAGZuschuss);
            this.grpNeueBAV.Controls.Add(this.label2);
            this.grpNeueBAV.Controls.Add(this.cbBAVWeg);
            this.grpNeueBAV.Controls.Add(this.label3);
            this.grpNeueBAV.Location = new System.Drawing.Point(0, 10);
            this.grpNeueBAV.Name = "grpNeueBAV";
            this.grpNeueBAV.Size = new System.Drawing.Size(318, 81);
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
            this.infoAGZuschuss.Location = new System.Drawing.Point(172, 49);
            this.infoAGZuschuss.Name = "infoAGZuschuss";
            this.infoAGZuschuss.Size = new System.Drawing.Size(22, 22);
            this.infoAGZuschuss.TabIndex = 329;
            this.infoAGZuschuss.TabStop = false;
            this.infoAGZuschuss.Tag = "infoButton";
            this.infoAGZuschuss.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // calcAGZuschuss
            // 
            appearance2.BackColor = System.Drawing.Color.Blue;
            appearance2.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss.Appearance = appearance2;
            this.calcAGZuschuss.BackColorInternal = System.Drawing.Color.Blue;
            this.calcAGZuschuss.ForeColor = System.Drawing.Color.Blue;
            this.calcAGZuschuss.Location = new System.Drawing.Point(200, 48);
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
            this.label2.Location = new System.Drawing.Point(6, 48);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(187, 22);
            this.label2.TabIndex = 317;
            this.label2.Text = "Arbeitgeber-Zuschuss";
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
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.infoUmwandlung);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(0, 93);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(318, 48);
            this.groupBox1.TabIndex = 5;
            this.groupBox1.Text = "Vorschlag 1";
            // 
            // infoUmwandlung
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Appearance = appearance3;
            this.infoUmwandlung.BackColorInternal = System.Drawing.Color.Red;
            this.infoUmwandlung.ForeColor = System.Drawing.Color.Red;
            this.infoUmwandlung.Location = new System.Drawing.Point(200, 17);
            this.infoUmwandlung.Margin = new System.Windows.Forms.Padding(0);
            this.infoUmwandlung.Name = "infoUmwandlung";
            this.infoUmwandlung.Size = new System.Drawing.Size(22, 22);
            this.infoUmwandlung.TabIndex = 326;
            this.infoUmwandlung.TabStop = false;
            this.infoUmwandlung.Tag = "infoButton";
            this.infoUmwandlung.Click += new System.EventHandler(this.infoUmwandlung_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(188, 23);
            this.label1.TabIndex = 13;
            this.label1.Text = "Umwandlung von VL in die bAV.";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.infoInvest);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Location = new System.Drawing.Point(0, 143);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(318, 59);
            this.groupBox2.TabIndex = 6;
            this.groupBox2.Text = "Vorschlag 2";
            // 
            // infoInvest
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Appearance = appearance4;
            this.infoInvest.BackColorInternal = System.Drawing.Color.Red;
            this.infoInvest.ForeColor = System.Drawing.Color.Red;
            this.infoInvest.Location = new System.Drawing.Point(200, 26);
            this.infoInvest.Margin = new System.Windows.Forms.Padding(0);
            this.infoInvest.Name = "infoInvest";
            this.infoInvest.Size = new System.Drawing.Size(22, 22);
            this.infoInvest.TabIndex = 328;
            this.infoInvest.TabStop = false;
            this.infoInvest.Tag = "infoButton";
            this.infoInvest.Click += new System.EventHandler(this.infoInvest_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(192, 43);
            this.label4.TabIndex = 327;
            this.label4.Text = "VL-Umwandlung && Investition der resultierenden Ersparnis in bAV.";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label5);
            this.groupBox3.Controls.Add(this.infoBeitragsvorgabe);
            this.groupBox3.Controls.Add(this.cbEntgeldumwandlung);
            this.groupBox3.Controls.Add(this.neEntgeltumwandlungVorgegeben);
            this.groupBox3.Location = new System.Drawing.Point(0, 208);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(318, 69);
            this.groupBox3.TabIndex = 6;
            this.groupBox3.Text = "Vorschlag 3";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(6, 16);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(198, 23);
            this.label5.TabIndex = 326;
            this.label5.Text = "Zusätzliche Entgeltumwandlung:";
            // 
            // infoBeitragsvorgabe
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe.Appearance = appearance5;
            this.infoBeitragsvorgabe.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvorgabe.Location = new System.Drawing.Point(200, 39);
            this.infoBeitragsvorgabe.Margin = new System.Windows.Forms.Padding(0);
            this.infoBeitragsvorgabe.Name = "infoBeitragsvorgabe";
            this.infoBeitragsvorgabe.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragsvorgabe.TabIndex = 325;
            this.infoBeitragsvorgabe.TabStop = false;
            this.infoBeitragsvorgabe.Tag = "infoButton";
            this.infoBeitragsvorgabe.Click += new System.EventHandler(this.infoBeitragsvorgabe_Click);
            // 
            // cbEntgeldumwandlung
            // 
            this.cbEntgeldumwandlung.DisplayMember = "Value";
            this.cbEntgeldumwandlung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbEntgeldumwandlung.Location = new System.Drawing.Point(6, 39);
            this.cbEntgeldumwandlung.Name = "cbEntgeldumwandlung";
            this.cbEntgeldumwandlung.Size = new System.Drawing.Size(187, 21);
            this.cbEntgeldumwandlung.TabIndex = 323;
            this.cbEntgeldumwandlung.ValueMember = "Key";
            this.cbEntgeldumwandlung.ValueChanged += new System.EventHandler(this.cbEntgeldumwandlung_SelectedIndexChanged);
            // 
            // neEntgeltumwandlungVorgegeben
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEntgeltumwandlungVorgegeben.Appearance = appearance6;
            this.neEntgeltumwandlungVorgegeben.AutoSize = false;
            this.neEntgeltumwandlungVorgegeben.Location = new System.Drawing.Point(230, 39);
            this.neEntgeltumwandlungVorgegeben.Name = "neEntgeltumwandlungVorgegeben";
            this.neEntgeltumwandlungVorgegeben.PromptChar = ' ';
            this.neEntgeltumwandlungVorgegeben.Size = new System.Drawing.Size(80, 22);
            this.neEntgeltumwandlungVorgegeben.TabIndex = 324;
            this.neEntgeltumwandlungVorgegeben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlungVorgegeben.Validated += new System.EventHandler(this.neEntgeltumwandlungVorgegeben_Validated);
            // 
            // UCEntgeldtumwandlung3
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.ucEntgeldtumwandlungErgebnis1);
            this.Controls.Add(this.grpNeueBAV);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCEntgeldtumwandlung3";
            this.Size = new System.Drawing.Size(793, 539);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).EndInit();
            this.grpNeueBAV.ResumeLayout(false);
            this.grpNeueBAV.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBAVWeg;
        private Infragistics.Win.Misc.UltraGroupBox grpNeueBAV;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected System.Windows.Forms.BindingSource bindingAuswahlDurchfuehrungsweg;
        private Common_UI.ButtonControls.CalcButton calcAGZuschuss;
        private UCEntgeldtumwandlungErgebnis ucEntgeldtumwandlungErgebnis1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Common_UI.ButtonControls.InfoButton infoUmwandlung;
        private Common_UI.ButtonControls.InfoButton infoInvest;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.ButtonControls.InfoButton infoBeitragsvorgabe;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbEntgeldumwandlung;
        private Common_UI.Components.Input.CurrencyInput neEntgeltumwandlungVorgegeben;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.ButtonControls.InfoButton infoAGZuschuss;
    }
}
