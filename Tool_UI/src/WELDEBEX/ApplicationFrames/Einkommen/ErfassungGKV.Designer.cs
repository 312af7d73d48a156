namespace Tool_UI.WELDEBEX.ApplicationFrames.Einkommen
{
    partial class ErfassungGKV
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
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
    

        #region Vom Windows Form-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.gbGKV = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlKrankentagegeld = new Infragistics.Win.Misc.UltraPanel();
            this.infoKrankentagegeld = new Common_UI.ButtonControls.InfoButton();
            this.rdbKrankentagegeldNEIN = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbKrankentagegeldJA = new System.Windows.Forms.RadioButton();
            this.neZusatzbeitrag = new Common_UI.Components.Input.PercentageInput();
            this.lblZusatzbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragGKV = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbVorversicherungNein = new System.Windows.Forms.RadioButton();
            this.rdbVorversicherungJa = new System.Windows.Forms.RadioButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAnspruchGRVNein = new System.Windows.Forms.RadioButton();
            this.rdbAnspruchGRVJa = new System.Windows.Forms.RadioButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.gbGKV.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlKrankentagegeld.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragGKV)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(480, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(214, 13);
            this.lblTitel.Text = "Erfassung gesetzliche Krankenversicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(256, 172);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(130, 172);
            this.btnOk.TabIndex = 5;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbGKV
            // 
            this.gbGKV.Controls.Add(this.pnlKrankentagegeld);
            this.gbGKV.Controls.Add(this.neZusatzbeitrag);
            this.gbGKV.Controls.Add(this.lblZusatzbeitrag);
            this.gbGKV.Controls.Add(this.neBeitragGKV);
            this.gbGKV.Controls.Add(this.label2);
            this.gbGKV.Location = new System.Drawing.Point(3, 38);
            this.gbGKV.Name = "gbGKV";
            this.gbGKV.Size = new System.Drawing.Size(475, 110);
            this.gbGKV.TabIndex = 32;
            this.gbGKV.TabStop = false;
            this.gbGKV.Text = "Gesetzliche Kranken-/Pflegeversicherung - {0}";
            // 
            // pnlKrankentagegeld
            // 
            // 
            // pnlKrankentagegeld.ClientArea
            // 
            this.pnlKrankentagegeld.ClientArea.Controls.Add(this.infoKrankentagegeld);
            this.pnlKrankentagegeld.ClientArea.Controls.Add(this.rdbKrankentagegeldNEIN);
            this.pnlKrankentagegeld.ClientArea.Controls.Add(this.label3);
            this.pnlKrankentagegeld.ClientArea.Controls.Add(this.rdbKrankentagegeldJA);
            this.pnlKrankentagegeld.Location = new System.Drawing.Point(9, 80);
            this.pnlKrankentagegeld.Name = "pnlKrankentagegeld";
            this.pnlKrankentagegeld.Size = new System.Drawing.Size(466, 23);
            this.pnlKrankentagegeld.TabIndex = 33;
            // 
            // infoKrankentagegeld
            // 
            this.infoKrankentagegeld.BackColor = System.Drawing.Color.Red;
            this.infoKrankentagegeld.ForeColor = System.Drawing.Color.Red;
            this.infoKrankentagegeld.Location = new System.Drawing.Point(334, 0);
            this.infoKrankentagegeld.Margin = new System.Windows.Forms.Padding(0);
            this.infoKrankentagegeld.Name = "infoKrankentagegeld";
            this.infoKrankentagegeld.Size = new System.Drawing.Size(22, 22);
            this.infoKrankentagegeld.TabIndex = 38;
            this.infoKrankentagegeld.TabStop = false;
            this.infoKrankentagegeld.Tag = "infoButton";
            this.infoKrankentagegeld.Click += new System.EventHandler(this.infoKrankentagegeld_Click);
            // 
            // rdbKrankentagegeldNEIN
            // 
            this.rdbKrankentagegeldNEIN.Location = new System.Drawing.Point(399, 0);
            this.rdbKrankentagegeldNEIN.Name = "rdbKrankentagegeldNEIN";
            this.rdbKrankentagegeldNEIN.Size = new System.Drawing.Size(62, 22);
            this.rdbKrankentagegeldNEIN.TabIndex = 4;
            this.rdbKrankentagegeldNEIN.TabStop = true;
            this.rdbKrankentagegeldNEIN.Text = "nein";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(325, 22);
            this.label3.TabIndex = 13;
            this.label3.Text = "Anspruch auf Krankengeld?";
            // 
            // rdbKrankentagegeldJA
            // 
            this.rdbKrankentagegeldJA.Location = new System.Drawing.Point(359, 0);
            this.rdbKrankentagegeldJA.Name = "rdbKrankentagegeldJA";
            this.rdbKrankentagegeldJA.Size = new System.Drawing.Size(48, 22);
            this.rdbKrankentagegeldJA.TabIndex = 3;
            this.rdbKrankentagegeldJA.TabStop = true;
            this.rdbKrankentagegeldJA.Text = "ja";
            this.rdbKrankentagegeldJA.CheckedChanged += new System.EventHandler(this.rdbKrankentagegeldJA_CheckedChanged);
            // 
            // neZusatzbeitrag
            // 
            this.neZusatzbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZusatzbeitrag.Location = new System.Drawing.Point(373, 54);
            this.neZusatzbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.neZusatzbeitrag.MaskInput = "nnn.nn\\%";
            this.neZusatzbeitrag.MaxValue = 100;
            this.neZusatzbeitrag.MinValue = -2147483648;
            this.neZusatzbeitrag.Name = "neZusatzbeitrag";
            this.neZusatzbeitrag.ReadOnly = false;
            this.neZusatzbeitrag.Size = new System.Drawing.Size(96, 22);
            this.neZusatzbeitrag.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZusatzbeitrag.TabIndex = 2;
            this.neZusatzbeitrag.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZusatzbeitrag.Validated += new System.EventHandler(this.neZusatzbeitrag_Validated);
            // 
            // lblZusatzbeitrag
            // 
            this.lblZusatzbeitrag.Location = new System.Drawing.Point(9, 52);
            this.lblZusatzbeitrag.Name = "lblZusatzbeitrag";
            this.lblZusatzbeitrag.Size = new System.Drawing.Size(347, 22);
            this.lblZusatzbeitrag.TabIndex = 11;
            this.lblZusatzbeitrag.Text = "Zusatzbeitrag Krankenversicherung";
            // 
            // neBeitragGKV
            // 
            this.neBeitragGKV.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragGKV.Appearance = appearance2;
            this.neBeitragGKV.AutoSize = false;
            this.neBeitragGKV.Location = new System.Drawing.Point(373, 28);
            this.neBeitragGKV.Name = "neBeitragGKV";
            this.neBeitragGKV.PromptChar = ' ';
            this.neBeitragGKV.Size = new System.Drawing.Size(96, 22);
            this.neBeitragGKV.TabIndex = 1;
            this.neBeitragGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neBeitragGKV.Validated += new System.EventHandler(this.neBeitragGKV_Validated);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(9, 26);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(347, 22);
            this.label2.TabIndex = 9;
            this.label2.Text = "Beitrag gesetzliche Kranken-/Pflegeversicherung pro Monat";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.infoButton1);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Location = new System.Drawing.Point(3, 154);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(470, 99);
            this.groupBox1.TabIndex = 33;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Versicherungsstatus im Alter";
            this.groupBox1.Visible = false;
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.label5);
            this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungNein);
            this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungJa);
            this.panel2.Location = new System.Drawing.Point(9, 68);
            this.panel2.Margin = new System.Windows.Forms.Padding(0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(454, 22);
            this.panel2.TabIndex = 9;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(312, 22);
            this.label5.TabIndex = 5;
            this.label5.Text = "Erfüllung Vorversicherungszeit (9/10-Regelung)";
            // 
            // rdbVorversicherungNein
            // 
            this.rdbVorversicherungNein.Location = new System.Drawing.Point(399, 0);
            this.rdbVorversicherungNein.Name = "rdbVorversicherungNein";
            this.rdbVorversicherungNein.Size = new System.Drawing.Size(50, 22);
            this.rdbVorversicherungNein.TabIndex = 7;
            this.rdbVorversicherungNein.TabStop = true;
            this.rdbVorversicherungNein.Text = "nein";
            // 
            // rdbVorversicherungJa
            // 
            this.rdbVorversicherungJa.Location = new System.Drawing.Point(359, 0);
            this.rdbVorversicherungJa.Name = "rdbVorversicherungJa";
            this.rdbVorversicherungJa.Size = new System.Drawing.Size(48, 22);
            this.rdbVorversicherungJa.TabIndex = 6;
            this.rdbVorversicherungJa.TabStop = true;
            this.rdbVorversicherungJa.Text = "ja";
            this.rdbVorversicherungJa.CheckedChanged += new System.EventHandler(this.rdbVorversicherungJa_CheckedChanged);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.label7);
            this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVNein);
            this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVJa);
            this.panel1.Location = new System.Drawing.Point(9, 42);
            this.panel1.Margin = new System.Windows.Forms.Padding(0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(454, 22);
            this.panel1.TabIndex = 1;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(0, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(312, 22);
            this.label7.TabIndex = 5;
            this.label7.Text = "Anspruch auf gesetzliche Altersrente";
            // 
            // rdbAnspruchGRVNein
            // 
            this.rdbAnspruchGRVNein.Location = new System.Drawing.Point(399, 0);
            this.rdbAnspruchGRVNein.Name = "rdbAnspruchGRVNein";
            this.rdbAnspruchGRVNein.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchGRVNein.TabIndex = 7;
            this.rdbAnspruchGRVNein.TabStop = true;
            this.rdbAnspruchGRVNein.Text = "nein";
            // 
            // rdbAnspruchGRVJa
            // 
            this.rdbAnspruchGRVJa.Location = new System.Drawing.Point(359, 0);
            this.rdbAnspruchGRVJa.Name = "rdbAnspruchGRVJa";
            this.rdbAnspruchGRVJa.Size = new System.Drawing.Size(48, 22);
            this.rdbAnspruchGRVJa.TabIndex = 6;
            this.rdbAnspruchGRVJa.TabStop = true;
            this.rdbAnspruchGRVJa.Text = "ja";
            this.rdbAnspruchGRVJa.CheckedChanged += new System.EventHandler(this.rdbAnspruchGRVJa_CheckedChanged);
            // 
            // infoButton1
            // 
            this.infoButton1.BackColor = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(342, 16);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 24;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(9, 16);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(290, 22);
            this.label6.TabIndex = 23;
            this.label6.Text = "Voraussetzungen für die Mitgliedschaft in der KVdR:";
            // 
            // ErfassungGKV
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(480, 201);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.gbGKV);
            this.Name = "ErfassungGKV";
            this.Text = "ErfassungGKV";
            this.Titel = "Erfassung gesetzliche Krankenversicherung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbGKV, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.gbGKV.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlKrankentagegeld.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragGKV)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox gbGKV;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.PercentageInput neZusatzbeitrag;
        private Infragistics.Win.Misc.UltraLabel lblZusatzbeitrag;
        private Common_UI.Components.Input.CurrencyInput neBeitragGKV;
        private Infragistics.Win.Misc.UltraLabel label2;
        private System.Windows.Forms.RadioButton rdbKrankentagegeldNEIN;
        private System.Windows.Forms.RadioButton rdbKrankentagegeldJA;
        private Infragistics.Win.Misc.UltraPanel pnlKrankentagegeld;
        protected Common_UI.ButtonControls.InfoButton infoKrankentagegeld;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label5;
        private System.Windows.Forms.RadioButton rdbVorversicherungNein;
        private System.Windows.Forms.RadioButton rdbVorversicherungJa;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel label7;
        private System.Windows.Forms.RadioButton rdbAnspruchGRVNein;
        private System.Windows.Forms.RadioButton rdbAnspruchGRVJa;
        protected Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label6;
        public Infragistics.Win.Misc.UltraGroupBox groupBox1;
    }
}
