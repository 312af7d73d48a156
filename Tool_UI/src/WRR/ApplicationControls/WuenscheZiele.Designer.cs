namespace Tool_UI.WRR.ApplicationControls
{
    partial class WuenscheZiele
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
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            this.grpBerechnungsVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbErwerbssicherheit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.infoImmobileinpreis = new Common_UI.ButtonControls.InfoButton();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.naDarlehensHoehe = new Common_UI.Components.Input.CurrencyInput();
            this.neEigenkapital = new Common_UI.Components.Input.CurrencyInput();
            this.lblIn = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.cbDarlehensEndeAlter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neImmobilienpreis = new Common_UI.Components.Input.CurrencyInput();
            this.cbKaufzeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.grpWege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlLegende = new Infragistics.Win.Misc.UltraPanel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox4 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lblRiester = new Infragistics.Win.Misc.UltraLabel();
            this.lblWohnRiester = new Infragistics.Win.Misc.UltraLabel();
            this.pcbWegRechts = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbWegLinks = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.grpBerechnungsVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naDarlehensHoehe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenkapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neImmobilienpreis)).BeginInit();
            this.grpWege.SuspendLayout();
            this.pnlLegende.SuspendLayout();
            this.grpHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBerechnungsVorgaben
            // 
            this.grpBerechnungsVorgaben.Controls.Add(this.cbErwerbssicherheit);
            this.grpBerechnungsVorgaben.Controls.Add(this.infoImmobileinpreis);
            this.grpBerechnungsVorgaben.Controls.Add(this.label9);
            this.grpBerechnungsVorgaben.Controls.Add(this.label8);
            this.grpBerechnungsVorgaben.Controls.Add(this.naDarlehensHoehe);
            this.grpBerechnungsVorgaben.Controls.Add(this.neEigenkapital);
            this.grpBerechnungsVorgaben.Controls.Add(this.lblIn);
            this.grpBerechnungsVorgaben.Controls.Add(this.label6);
            this.grpBerechnungsVorgaben.Controls.Add(this.label5);
            this.grpBerechnungsVorgaben.Controls.Add(this.label4);
            this.grpBerechnungsVorgaben.Controls.Add(this.label3);
            this.grpBerechnungsVorgaben.Controls.Add(this.label2);
            this.grpBerechnungsVorgaben.Controls.Add(this.label1);
            this.grpBerechnungsVorgaben.Controls.Add(this.cbDarlehensEndeAlter);
            this.grpBerechnungsVorgaben.Controls.Add(this.neImmobilienpreis);
            this.grpBerechnungsVorgaben.Controls.Add(this.cbKaufzeit);
            this.grpBerechnungsVorgaben.Location = new System.Drawing.Point(13, 12);
            this.grpBerechnungsVorgaben.Name = "grpBerechnungsVorgaben";
            this.grpBerechnungsVorgaben.Size = new System.Drawing.Size(793, 184);
            this.grpBerechnungsVorgaben.TabIndex = 0;
            this.grpBerechnungsVorgaben.TabStop = false;
            this.grpBerechnungsVorgaben.Text = "Wünsche und Ziele";
            // 
            // cbErwerbssicherheit
            // 
            this.cbErwerbssicherheit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "-bitte wählen-";
            valueListItem1.DisplayText = "-bitte wählen-";
            valueListItem2.DataValue = "sehr sicher";
            valueListItem2.DisplayText = "sehr sicher";
            valueListItem3.DataValue = "weniger sicher";
            valueListItem3.DisplayText = "weniger sicher";
            this.cbErwerbssicherheit.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbErwerbssicherheit.Location = new System.Drawing.Point(649, 46);
            this.cbErwerbssicherheit.Name = "cbErwerbssicherheit";
            this.cbErwerbssicherheit.Size = new System.Drawing.Size(121, 23);
            this.cbErwerbssicherheit.TabIndex = 22;
            this.cbErwerbssicherheit.ValueChanged += new System.EventHandler(this.cbErwerbssicherheit_SelectedIndexChanged);
            // 
            // infoImmobileinpreis
            // 
            this.infoImmobileinpreis.BackColor = System.Drawing.Color.Red;
            this.infoImmobileinpreis.ForeColor = System.Drawing.Color.Red;
            this.infoImmobileinpreis.Location = new System.Drawing.Point(622, 73);
            this.infoImmobileinpreis.Name = "infoImmobileinpreis";
            this.infoImmobileinpreis.Size = new System.Drawing.Size(22, 22);
            this.infoImmobileinpreis.TabIndex = 21;
            this.infoImmobileinpreis.TabStop = false;
            this.infoImmobileinpreis.Tag = "infoButton";
            this.infoImmobileinpreis.Text = "infoButton1";
            this.infoImmobileinpreis.Click += new System.EventHandler(this.infoImmobileinpreis_Click);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(727, 151);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(51, 23);
            this.label9.TabIndex = 20;
            this.label9.Text = "Jahren";
            this.label9.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label9.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(612, 151);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(32, 23);
            this.label8.TabIndex = 19;
            this.label8.Text = "mit";
            this.label8.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            this.label8.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // naDarlehensHoehe
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naDarlehensHoehe.Appearance = appearance1;
            this.naDarlehensHoehe.AutoSize = false;
            this.naDarlehensHoehe.Location = new System.Drawing.Point(649, 125);
            this.naDarlehensHoehe.Name = "naDarlehensHoehe";
            this.naDarlehensHoehe.PromptChar = ' ';
            this.naDarlehensHoehe.ReadOnly = true;
            this.naDarlehensHoehe.Size = new System.Drawing.Size(120, 22);
            this.naDarlehensHoehe.TabIndex = 17;
            this.naDarlehensHoehe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Instance;
            this.naDarlehensHoehe.TabStop = false;
            // 
            // neEigenkapital
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEigenkapital.Appearance = appearance2;
            this.neEigenkapital.AutoSize = false;
            this.neEigenkapital.Location = new System.Drawing.Point(649, 99);
            this.neEigenkapital.Name = "neEigenkapital";
            this.neEigenkapital.PromptChar = ' ';
            this.neEigenkapital.Size = new System.Drawing.Size(120, 22);
            this.neEigenkapital.TabIndex = 4;
            this.neEigenkapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Instance;
            this.neEigenkapital.Validated += new System.EventHandler(this.neEigenkapital_Validated);
            // 
            // lblIn
            // 
            this.lblIn.Location = new System.Drawing.Point(612, 19);
            this.lblIn.Name = "lblIn";
            this.lblIn.Size = new System.Drawing.Size(32, 23);
            this.lblIn.TabIndex = 14;
            this.lblIn.Text = "in";
            this.lblIn.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            this.lblIn.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(9, 151);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(522, 23);
            this.label6.TabIndex = 13;
            this.label6.Text = "Bis wann möchten Sie Ihr Eigenheim abbezahlt haben?";
            this.label6.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label6.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(9, 125);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(519, 22);
            this.label5.TabIndex = 12;
            this.label5.Text = "Damit müssten Sie zum Erwerb bzw. Baubeginn ein Darlehen in folgender Höhe aufne" +
    "hmen:";
            this.label5.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label5.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(9, 99);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(559, 22);
            this.label4.TabIndex = 11;
            this.label4.Text = "Wie viel Eigenkapital können und möchten Sie für die Finanzierung Ihres Eigenheim" +
    "s einbringen?";
            this.label4.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label4.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(9, 73);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(519, 22);
            this.label3.TabIndex = 10;
            this.label3.Text = "An welchen Anschaffungs- bzw. Baupreis denken Sie in etwa für Ihr eigenes Heim?";
            this.label3.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label3.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(9, 46);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(519, 23);
            this.label2.TabIndex = 9;
            this.label2.Text = "Wie sicher sind Sie, dass Sie ein eigenes Heim erwerben bzw. bauen möchten?";
            this.label2.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label2.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(9, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(519, 23);
            this.label1.TabIndex = 8;
            this.label1.Text = "Wann möchten Sie Ihre eigene Immobilie erwerben bzw. bauen?";
            this.label1.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.label1.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // cbDarlehensEndeAlter
            // 
            this.cbDarlehensEndeAlter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbDarlehensEndeAlter.Location = new System.Drawing.Point(649, 151);
            this.cbDarlehensEndeAlter.Name = "cbDarlehensEndeAlter";
            this.cbDarlehensEndeAlter.Size = new System.Drawing.Size(64, 23);
            this.cbDarlehensEndeAlter.TabIndex = 5;
            this.cbDarlehensEndeAlter.ValueChanged += new System.EventHandler(this.cbDarlehensEndeAlter_SelectedIndexChanged);
            // 
            // neImmobilienpreis
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neImmobilienpreis.Appearance = appearance5;
            this.neImmobilienpreis.AutoSize = false;
            this.neImmobilienpreis.Location = new System.Drawing.Point(649, 73);
            this.neImmobilienpreis.Name = "neImmobilienpreis";
            this.neImmobilienpreis.PromptChar = ' ';
            this.neImmobilienpreis.Size = new System.Drawing.Size(120, 22);
            this.neImmobilienpreis.TabIndex = 3;
            this.neImmobilienpreis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Instance;
            this.neImmobilienpreis.Validated += new System.EventHandler(this.neImmobilienpreis_Validated);
            // 
            // cbKaufzeit
            // 
            this.cbKaufzeit.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.cbKaufzeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbKaufzeit.Location = new System.Drawing.Point(649, 19);
            this.cbKaufzeit.Name = "cbKaufzeit";
            this.cbKaufzeit.Size = new System.Drawing.Size(121, 23);
            this.cbKaufzeit.TabIndex = 0;
            this.cbKaufzeit.Tag = "inputMandatory";
            this.cbKaufzeit.ValueChanged += new System.EventHandler(this.cbKaufzeit_SelectedIndexChanged);
            // 
            // grpWege
            // 
            this.grpWege.Controls.Add(this.pnlLegende);
            this.grpWege.Controls.Add(this.lblRiester);
            this.grpWege.Controls.Add(this.lblWohnRiester);
            this.grpWege.Controls.Add(this.pcbWegRechts);
            this.grpWege.Controls.Add(this.pictureBox2);
            this.grpWege.Controls.Add(this.pcbWegLinks);
            this.grpWege.Location = new System.Drawing.Point(13, 206);
            this.grpWege.Name = "grpWege";
            this.grpWege.Size = new System.Drawing.Size(793, 368);
            this.grpWege.TabIndex = 20;
            this.grpWege.TabStop = false;
            this.grpWege.Text = "Wege ins eigene Heim";
            // 
            // pnlLegende
            // 
            // 
            // pnlLegende.ClientArea
            // 
            this.pnlLegende.ClientArea.Controls.Add(this.label11);
            this.pnlLegende.ClientArea.Controls.Add(this.label10);
            this.pnlLegende.ClientArea.Controls.Add(this.label7);
            this.pnlLegende.ClientArea.Controls.Add(this.pictureBox4);
            this.pnlLegende.ClientArea.Controls.Add(this.pictureBox3);
            this.pnlLegende.ClientArea.Controls.Add(this.pictureBox1);
            this.pnlLegende.Location = new System.Drawing.Point(570, 20);
            this.pnlLegende.Name = "pnlLegende";
            this.pnlLegende.Size = new System.Drawing.Size(200, 69);
            this.pnlLegende.TabIndex = 16;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(42, 45);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(155, 16);
            this.label11.TabIndex = 16;
            this.label11.Text = "empfehlenswert";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(42, 25);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(155, 16);
            this.label10.TabIndex = 15;
            this.label10.Text = "bedingt empfehlenswert";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(42, 5);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(155, 16);
            this.label7.TabIndex = 14;
            this.label7.Text = "nicht empfehlenswert";
            // 
            // pictureBox4
            // 
            this.pictureBox4.Location = new System.Drawing.Point(11, 49);
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.Size = new System.Drawing.Size(11, 13);
            this.pictureBox4.TabIndex = 2;
            this.pictureBox4.TabStop = false;
            // 
            // pictureBox3
            // 
            this.pictureBox3.Location = new System.Drawing.Point(11, 29);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(11, 13);
            this.pictureBox3.TabIndex = 1;
            this.pictureBox3.TabStop = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(11, 9);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(11, 13);
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            // 
            // lblRiester
            // 
            this.lblRiester.Location = new System.Drawing.Point(578, 303);
            this.lblRiester.Name = "lblRiester";
            this.lblRiester.Size = new System.Drawing.Size(209, 52);
            this.lblRiester.TabIndex = 15;
            this.lblRiester.Text = "Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag";
            // 
            // lblWohnRiester
            // 
            this.lblWohnRiester.Location = new System.Drawing.Point(9, 303);
            this.lblWohnRiester.Name = "lblWohnRiester";
            this.lblWohnRiester.Size = new System.Drawing.Size(230, 52);
            this.lblWohnRiester.TabIndex = 14;
            this.lblWohnRiester.Text = "Baufinanzierung mit Bausparvertrag\r\n(mit Wohn-Riester)";
            // 
            // pcbWegRechts
            // 
            this.pcbWegRechts.Location = new System.Drawing.Point(506, 180);
            this.pcbWegRechts.Name = "pcbWegRechts";
            this.pcbWegRechts.Size = new System.Drawing.Size(284, 120);
            this.pcbWegRechts.TabIndex = 2;
            this.pcbWegRechts.TabStop = false;
            // 
            // pictureBox2
            // 
            this.pictureBox2.Location = new System.Drawing.Point(290, 84);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(211, 164);
            this.pictureBox2.TabIndex = 1;
            this.pictureBox2.TabStop = false;
            // 
            // pcbWegLinks
            // 
            this.pcbWegLinks.Location = new System.Drawing.Point(6, 180);
            this.pcbWegLinks.Name = "pcbWegLinks";
            this.pcbWegLinks.Size = new System.Drawing.Size(283, 120);
            this.pcbWegLinks.TabIndex = 0;
            this.pcbWegLinks.TabStop = false;
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.lblHinweis);
            this.grpHinweis.Location = new System.Drawing.Point(13, 12);
            this.grpHinweis.Margin = new System.Windows.Forms.Padding(15, 20, 15, 20);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(793, 72);
            this.grpHinweis.TabIndex = 38;
            this.grpHinweis.TabStop = false;
            this.grpHinweis.Text = "Hinweis";
            this.grpHinweis.Visible = false;
            // 
            // lblHinweis
            // 
            this.lblHinweis.AutoSize = true;
            this.lblHinweis.Location = new System.Drawing.Point(7, 24);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(41, 15);
            this.lblHinweis.TabIndex = 0;
            this.lblHinweis.Text = "label2";
            // 
            // WuenscheZiele
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBerechnungsVorgaben);
            this.Controls.Add(this.grpHinweis);
            this.Controls.Add(this.grpWege);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "WuenscheZiele";
            this.Size = new System.Drawing.Size(818, 639);
            this.grpBerechnungsVorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naDarlehensHoehe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEigenkapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neImmobilienpreis)).EndInit();
            this.grpWege.ResumeLayout(false);
            this.pnlLegende.ResumeLayout(false);
            this.grpHinweis.ResumeLayout(false);
            this.grpHinweis.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsVorgaben;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKaufzeit;
        private Infragistics.Win.Misc.UltraGroupBox grpWege;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDarlehensEndeAlter;
        protected Common_UI.Components.Input.CurrencyInput neImmobilienpreis;
        protected Infragistics.Win.Misc.UltraLabel label6;
        protected Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.Misc.UltraLabel label4;
        protected Infragistics.Win.Misc.UltraLabel label3;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Infragistics.Win.Misc.UltraLabel lblIn;
        protected Common_UI.Components.Input.CurrencyInput naDarlehensHoehe;
        protected Common_UI.Components.Input.CurrencyInput neEigenkapital;
        protected Infragistics.Win.Misc.UltraLabel label9;
        protected Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbWegRechts;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbWegLinks;
        protected Infragistics.Win.Misc.UltraLabel lblRiester;
        protected Infragistics.Win.Misc.UltraLabel lblWohnRiester;
        private Infragistics.Win.Misc.UltraPanel pnlLegende;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        protected Infragistics.Win.Misc.UltraLabel label11;
        protected Infragistics.Win.Misc.UltraLabel label10;
        protected Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox3;
        private Common_UI.ButtonControls.InfoButton infoImmobileinpreis;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErwerbssicherheit;
    }
}
