namespace DrateMex.BAVGRCustom
{
    partial class BUZusatzoptionenForm
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            this.grpBestehendeVersorgung = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbDeskworkAllocation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingDeskworkAllocation = new System.Windows.Forms.BindingSource(this.components);
            this.cbEducation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingEducation = new System.Windows.Forms.BindingSource(this.components);
            this.cbBeruf = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbErhoehungLeistungsfall = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.grpBeitragsErfassung = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbErhNachLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neRenteImLeistungsfall = new Common_UI.Components.Input.CurrencyInput();
            this.naVersicherungsdauer = new Common_UI.Components.Input.IntegerInput();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVersBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.cbEndalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbErhVorLstg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbKarenzzeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkRaucher = new System.Windows.Forms.CheckBox();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).BeginInit();
            this.grpBestehendeVersorgung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeskworkAllocation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeskworkAllocation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEducation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingEducation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeruf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhoehungLeistungsfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).BeginInit();
            this.grpBeitragsErfassung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhNachLstg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenteImLeistungsfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherungsdauer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEndalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhVorLstg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKarenzzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(461, 32);
            this.lblTitel.Size = new System.Drawing.Size(100, 14);
            this.lblTitel.Text = "BU Zusatzoptionen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(473, 429);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(184, 427);
            this.btnOk.TabIndex = 3;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpBestehendeVersorgung
            // 
            this.grpBestehendeVersorgung.Controls.Add(this.cbDeskworkAllocation);
            this.grpBestehendeVersorgung.Controls.Add(this.cbEducation);
            this.grpBestehendeVersorgung.Controls.Add(this.cbBeruf);
            this.grpBestehendeVersorgung.Controls.Add(this.ultraLabel3);
            this.grpBestehendeVersorgung.Controls.Add(this.ultraLabel2);
            this.grpBestehendeVersorgung.Controls.Add(this.ultraLabel1);
            this.grpBestehendeVersorgung.Location = new System.Drawing.Point(12, 89);
            this.grpBestehendeVersorgung.Name = "grpBestehendeVersorgung";
            this.grpBestehendeVersorgung.Size = new System.Drawing.Size(437, 98);
            this.grpBestehendeVersorgung.TabIndex = 0;
            this.grpBestehendeVersorgung.Text = "Angaben zum Beruf";
            // 
            // cbDeskworkAllocation
            // 
            this.cbDeskworkAllocation.DataSource = this.bindingDeskworkAllocation;
            this.cbDeskworkAllocation.DisplayMember = "Value";
            this.cbDeskworkAllocation.DropDownListWidth = 320;
            this.cbDeskworkAllocation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbDeskworkAllocation.Location = new System.Drawing.Point(172, 69);
            this.cbDeskworkAllocation.Name = "cbDeskworkAllocation";
            this.cbDeskworkAllocation.Size = new System.Drawing.Size(254, 21);
            this.cbDeskworkAllocation.TabIndex = 2;
            this.cbDeskworkAllocation.Tag = "";
            this.cbDeskworkAllocation.ValueMember = "Key";
            this.cbDeskworkAllocation.ValueChanged += new System.EventHandler(this.cbDeskworkAllocation_ValueChanged);
            // 
            // bindingDeskworkAllocation
            // 
            this.bindingDeskworkAllocation.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbEducation
            // 
            this.cbEducation.DataSource = this.bindingEducation;
            this.cbEducation.DisplayMember = "Value";
            this.cbEducation.DropDownListWidth = 350;
            this.cbEducation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbEducation.Location = new System.Drawing.Point(172, 42);
            this.cbEducation.Name = "cbEducation";
            this.cbEducation.Size = new System.Drawing.Size(254, 21);
            this.cbEducation.TabIndex = 1;
            this.cbEducation.Tag = "";
            this.cbEducation.ValueMember = "Key";
            this.cbEducation.ValueChanged += new System.EventHandler(this.cbEducation_ValueChanged);
            // 
            // bindingEducation
            // 
            this.bindingEducation.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbBeruf
            // 
            this.cbBeruf.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest;
            this.cbBeruf.DropDownListWidth = 320;
            this.cbBeruf.Location = new System.Drawing.Point(172, 15);
            this.cbBeruf.MaxDropDownItems = 30;
            this.cbBeruf.Name = "cbBeruf";
            this.cbBeruf.NullText = "Bitte wählen...";
            this.cbBeruf.Size = new System.Drawing.Size(254, 21);
            this.cbBeruf.TabIndex = 0;
            this.cbBeruf.Tag = "";
            this.cbBeruf.ValueChanged += new System.EventHandler(this.cbBeruf_ValueChanged);
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.Location = new System.Drawing.Point(6, 73);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(160, 23);
            this.ultraLabel3.TabIndex = 12;
            this.ultraLabel3.Text = "Anteil der Bürotätigkeit";
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(6, 46);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(160, 23);
            this.ultraLabel2.TabIndex = 10;
            this.ultraLabel2.Text = "Bildungs-/Berufsabschluss";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(6, 19);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(160, 23);
            this.ultraLabel1.TabIndex = 2;
            this.ultraLabel1.Text = "Beruf";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 19);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(336, 17);
            this.label6.TabIndex = 1;
            this.label6.Text = "Erhöhung des Hauptvertrags im Leistungsfall";
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.ultraGroupBox2.Controls.Add(this.cbErhoehungLeistungsfall);
            this.ultraGroupBox2.Controls.Add(this.label6);
            this.ultraGroupBox2.Location = new System.Drawing.Point(12, 376);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(437, 45);
            this.ultraGroupBox2.TabIndex = 2;
            this.ultraGroupBox2.Text = "Beitragsbefreiung bei Berufsunfähigkeit";
            // 
            // cbErhoehungLeistungsfall
            // 
            this.cbErhoehungLeistungsfall.DisplayMember = "Value";
            this.cbErhoehungLeistungsfall.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbErhoehungLeistungsfall.Location = new System.Drawing.Point(348, 15);
            this.cbErhoehungLeistungsfall.Name = "cbErhoehungLeistungsfall";
            this.cbErhoehungLeistungsfall.Size = new System.Drawing.Size(78, 21);
            this.cbErhoehungLeistungsfall.TabIndex = 0;
            this.cbErhoehungLeistungsfall.ValueMember = "Key";
            this.cbErhoehungLeistungsfall.ValueChanged += new System.EventHandler(this.cbErhoehungLeistungsfall_ValueChanged);
            // 
            // grpBeitragsErfassung
            // 
            this.grpBeitragsErfassung.Controls.Add(this.cbErhNachLstg);
            this.grpBeitragsErfassung.Controls.Add(this.neRenteImLeistungsfall);
            this.grpBeitragsErfassung.Controls.Add(this.naVersicherungsdauer);
            this.grpBeitragsErfassung.Controls.Add(this.ultraLabel4);
            this.grpBeitragsErfassung.Controls.Add(this.lblVersBeginn);
            this.grpBeitragsErfassung.Controls.Add(this.ultraLabel5);
            this.grpBeitragsErfassung.Controls.Add(this.cbEndalter);
            this.grpBeitragsErfassung.Controls.Add(this.label4);
            this.grpBeitragsErfassung.Controls.Add(this.label1);
            this.grpBeitragsErfassung.Controls.Add(this.cbErhVorLstg);
            this.grpBeitragsErfassung.Controls.Add(this.cbKarenzzeit);
            this.grpBeitragsErfassung.Controls.Add(this.label3);
            this.grpBeitragsErfassung.Controls.Add(this.label2);
            this.grpBeitragsErfassung.Location = new System.Drawing.Point(12, 193);
            this.grpBeitragsErfassung.Name = "grpBeitragsErfassung";
            this.grpBeitragsErfassung.Size = new System.Drawing.Size(437, 176);
            this.grpBeitragsErfassung.TabIndex = 1;
            this.grpBeitragsErfassung.Text = "Berufsunfähigkeitsrente";
            // 
            // cbErhNachLstg
            // 
            this.cbErhNachLstg.DisplayMember = "Value";
            this.cbErhNachLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "keine";
            valueListItem1.DisplayText = "keine";
            valueListItem2.DataValue = "1 %";
            valueListItem2.DisplayText = "1 %";
            valueListItem3.DataValue = "3 %";
            valueListItem3.DisplayText = "3 %";
            this.cbErhNachLstg.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbErhNachLstg.Location = new System.Drawing.Point(228, 149);
            this.cbErhNachLstg.Name = "cbErhNachLstg";
            this.cbErhNachLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhNachLstg.TabIndex = 5;
            this.cbErhNachLstg.ValueChanged += new System.EventHandler(this.cbErhNachLstg_ValueChanged);
            // 
            // neRenteImLeistungsfall
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neRenteImLeistungsfall.Appearance = appearance1;
            this.neRenteImLeistungsfall.AutoSize = false;
            this.neRenteImLeistungsfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neRenteImLeistungsfall.Location = new System.Drawing.Point(228, 14);
            this.neRenteImLeistungsfall.MaskInput = "{currency:-9.2}";
            this.neRenteImLeistungsfall.Name = "neRenteImLeistungsfall";
            this.neRenteImLeistungsfall.PromptChar = ' ';
            this.neRenteImLeistungsfall.Size = new System.Drawing.Size(100, 22);
            this.neRenteImLeistungsfall.TabIndex = 0;
            this.neRenteImLeistungsfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenteImLeistungsfall.TabStop = false;
            this.neRenteImLeistungsfall.ValueChanged += new System.EventHandler(this.neRenteImLeistungsfall_ValueChanged);
            // 
            // naVersicherungsdauer
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVersicherungsdauer.Appearance = appearance2;
            this.naVersicherungsdauer.AutoSize = false;
            this.naVersicherungsdauer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVersicherungsdauer.Location = new System.Drawing.Point(228, 71);
            this.naVersicherungsdauer.Name = "naVersicherungsdauer";
            this.naVersicherungsdauer.PromptChar = ' ';
            this.naVersicherungsdauer.ReadOnly = true;
            this.naVersicherungsdauer.Size = new System.Drawing.Size(78, 22);
            this.naVersicherungsdauer.TabIndex = 2;
            this.naVersicherungsdauer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVersicherungsdauer.TabStop = false;
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.Location = new System.Drawing.Point(8, 71);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(205, 22);
            this.ultraLabel4.TabIndex = 53;
            this.ultraLabel4.Text = "Versicherungsdauer bis Lebensjahr";
            // 
            // lblVersBeginn
            // 
            this.lblVersBeginn.Location = new System.Drawing.Point(8, 19);
            this.lblVersBeginn.Name = "lblVersBeginn";
            this.lblVersBeginn.Size = new System.Drawing.Size(159, 22);
            this.lblVersBeginn.TabIndex = 2;
            this.lblVersBeginn.Text = "Monatsrente";
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.Location = new System.Drawing.Point(312, 97);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(70, 22);
            this.ultraLabel5.TabIndex = 42;
            this.ultraLabel5.Text = "Monate";
            // 
            // cbEndalter
            // 
            this.cbEndalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbEndalter.Location = new System.Drawing.Point(228, 45);
            this.cbEndalter.Name = "cbEndalter";
            this.cbEndalter.Size = new System.Drawing.Size(78, 21);
            this.cbEndalter.TabIndex = 1;
            this.cbEndalter.ValueChanged += new System.EventHandler(this.cbEndalter_ValueChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 45);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(205, 22);
            this.label4.TabIndex = 41;
            this.label4.Text = "Leistungsdauer bis Lebensjahr";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 97);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(205, 22);
            this.label1.TabIndex = 35;
            this.label1.Text = "Karenzzeit";
            // 
            // cbErhVorLstg
            // 
            this.cbErhVorLstg.DisplayMember = "Value";
            this.cbErhVorLstg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbErhVorLstg.Enabled = false;
            this.cbErhVorLstg.Location = new System.Drawing.Point(228, 123);
            this.cbErhVorLstg.Name = "cbErhVorLstg";
            this.cbErhVorLstg.Size = new System.Drawing.Size(78, 21);
            this.cbErhVorLstg.TabIndex = 4;
            this.cbErhVorLstg.ValueChanged += new System.EventHandler(this.cbErhVorLstg_ValueChanged);
            // 
            // cbKarenzzeit
            // 
            this.cbKarenzzeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem4.DataValue = "keine";
            valueListItem4.DisplayText = "keine";
            valueListItem5.DataValue = "3";
            valueListItem5.DisplayText = "3";
            valueListItem6.DataValue = "6";
            valueListItem6.DisplayText = "6";
            this.cbKarenzzeit.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5,
            valueListItem6});
            this.cbKarenzzeit.Location = new System.Drawing.Point(228, 97);
            this.cbKarenzzeit.Name = "cbKarenzzeit";
            this.cbKarenzzeit.Size = new System.Drawing.Size(78, 21);
            this.cbKarenzzeit.TabIndex = 3;
            this.cbKarenzzeit.ValueChanged += new System.EventHandler(this.cbKarenzzeit_ValueChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 123);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(205, 22);
            this.label3.TabIndex = 39;
            this.label3.Text = "Erhöhung vor Leistungsfall";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 149);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(205, 22);
            this.label2.TabIndex = 37;
            this.label2.Text = "Erhöhung im Leistungsfall";
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.chkRaucher);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel6);
            this.ultraGroupBox1.Location = new System.Drawing.Point(12, 38);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(437, 45);
            this.ultraGroupBox1.TabIndex = 32;
            this.ultraGroupBox1.Text = "Persönliche Angaben";
            // 
            // chkRaucher
            // 
            this.chkRaucher.AutoSize = true;
            this.chkRaucher.Location = new System.Drawing.Point(172, 20);
            this.chkRaucher.Name = "chkRaucher";
            this.chkRaucher.Size = new System.Drawing.Size(15, 14);
            this.chkRaucher.TabIndex = 2;
            this.chkRaucher.UseVisualStyleBackColor = true;
            this.chkRaucher.CheckedChanged += new System.EventHandler(this.chkRaucher_CheckedChanged);
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.Location = new System.Drawing.Point(6, 19);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(173, 20);
            this.ultraLabel6.TabIndex = 1;
            this.ultraLabel6.Text = "Nichtraucher";
            // 
            // BUZusatzoptionenForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(461, 458);
            this.Controls.Add(this.ultraGroupBox1);
            this.Controls.Add(this.grpBeitragsErfassung);
            this.Controls.Add(this.ultraGroupBox2);
            this.Controls.Add(this.grpBestehendeVersorgung);
            this.Name = "BUZusatzoptionenForm";
            this.Text = "BU Zusatzoptionen";
            this.Titel = "BU Zusatzoptionen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpBestehendeVersorgung, 0);
            this.Controls.SetChildIndex(this.ultraGroupBox2, 0);
            this.Controls.SetChildIndex(this.grpBeitragsErfassung, 0);
            this.Controls.SetChildIndex(this.ultraGroupBox1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).EndInit();
            this.grpBestehendeVersorgung.ResumeLayout(false);
            this.grpBestehendeVersorgung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeskworkAllocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeskworkAllocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEducation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingEducation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeruf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            this.ultraGroupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhoehungLeistungsfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragsErfassung)).EndInit();
            this.grpBeitragsErfassung.ResumeLayout(false);
            this.grpBeitragsErfassung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhNachLstg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenteImLeistungsfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVersicherungsdauer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEndalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErhVorLstg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKarenzzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        protected Infragistics.Win.Misc.UltraGroupBox grpBestehendeVersorgung;
        protected Infragistics.Win.Misc.UltraLabel ultraLabel3;
        protected Infragistics.Win.Misc.UltraLabel ultraLabel2;
        protected Infragistics.Win.Misc.UltraLabel ultraLabel1;
        protected Infragistics.Win.Misc.UltraLabel label6;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeruf;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbEducation;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDeskworkAllocation;
        private System.Windows.Forms.BindingSource bindingEducation;
        private System.Windows.Forms.BindingSource bindingDeskworkAllocation;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitragsErfassung;
        protected Common_UI.Components.Input.CurrencyInput neRenteImLeistungsfall;
        private Common_UI.Components.Input.IntegerInput naVersicherungsdauer;
        public Infragistics.Win.Misc.UltraLabel ultraLabel4;
        public Infragistics.Win.Misc.UltraLabel lblVersBeginn;
        public Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbEndalter;
        public Infragistics.Win.Misc.UltraLabel label4;
        public Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErhVorLstg;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKarenzzeit;
        public Infragistics.Win.Misc.UltraLabel label3;
        public Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErhoehungLeistungsfall;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErhNachLstg;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private System.Windows.Forms.CheckBox chkRaucher;
        protected Infragistics.Win.Misc.UltraLabel ultraLabel6;
    }
}
