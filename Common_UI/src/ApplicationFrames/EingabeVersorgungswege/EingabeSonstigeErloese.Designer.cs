namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    partial class EingabeSonstigeErloese
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.Bezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neJahrAuszahlung = new Common_UI.Components.Input.IntegerInput();
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.pnlZuordnung = new Infragistics.Win.Misc.UltraPanel();
            this.rbPartner = new System.Windows.Forms.RadioButton();
            this.lblZuordnung = new Infragistics.Win.Misc.UltraLabel();
            this.rbInteressent = new System.Windows.Forms.RadioButton();
            this.lblRenteProJahr = new Infragistics.Win.Misc.UltraLabel();
            this.lblFaellig = new Infragistics.Win.Misc.UltraLabel();
            this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.Zusatzangaben = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neJahrAuszahlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            this.pnlZuordnung.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(364, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.TabIndex = 0;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(198, 294);
            this.btnAbbrechen.TabIndex = 6;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(72, 294);
            this.btnOk.TabIndex = 5;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // Bezeichnung
            // 
            this.Bezeichnung.Location = new System.Drawing.Point(15, 52);
            this.Bezeichnung.MaxLength = 27;
            this.Bezeichnung.Name = "Bezeichnung";
            this.Bezeichnung.Size = new System.Drawing.Size(331, 20);
            this.Bezeichnung.TabIndex = 2;
            this.Bezeichnung.Validated += new System.EventHandler(this.Bezeichnung_Validated);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neJahrAuszahlung);
            this.groupBox1.Controls.Add(this.neKapital);
            this.groupBox1.Controls.Add(this.pnlZuordnung);
            this.groupBox1.Controls.Add(this.lblRenteProJahr);
            this.groupBox1.Controls.Add(this.lblFaellig);
            this.groupBox1.Location = new System.Drawing.Point(15, 168);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(331, 119);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            // 
            // neJahrAuszahlung
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neJahrAuszahlung.Appearance = appearance1;
            this.neJahrAuszahlung.AutoSize = false;
            this.neJahrAuszahlung.Location = new System.Drawing.Point(222, 56);
            this.neJahrAuszahlung.MinValue = 1;
            this.neJahrAuszahlung.Name = "neJahrAuszahlung";
            this.neJahrAuszahlung.PromptChar = ' ';
            this.neJahrAuszahlung.Size = new System.Drawing.Size(95, 22);
            this.neJahrAuszahlung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neJahrAuszahlung.SpinIncrement = 1;
            this.neJahrAuszahlung.TabIndex = 5;
            this.neJahrAuszahlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neJahrAuszahlung.Validated += new System.EventHandler(this.neJahrAuszahlung_Validated);
            // 
            // neKapital
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKapital.Appearance = appearance2;
            this.neKapital.AutoSize = false;
            this.neKapital.Location = new System.Drawing.Point(222, 82);
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(95, 22);
            this.neKapital.TabIndex = 4;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
            // 
            // pnlZuordnung
            // 
            // 
            // pnlZuordnung.ClientArea
            // 
            this.pnlZuordnung.ClientArea.Controls.Add(this.rbPartner);
            this.pnlZuordnung.ClientArea.Controls.Add(this.lblZuordnung);
            this.pnlZuordnung.ClientArea.Controls.Add(this.rbInteressent);
            this.pnlZuordnung.Location = new System.Drawing.Point(6, 19);
            this.pnlZuordnung.Name = "pnlZuordnung";
            this.pnlZuordnung.Size = new System.Drawing.Size(319, 23);
            this.pnlZuordnung.TabIndex = 0;
            // 
            // rbPartner
            // 
            this.rbPartner.AutoSize = true;
            this.rbPartner.Location = new System.Drawing.Point(207, 1);
            this.rbPartner.Name = "rbPartner";
            this.rbPartner.Size = new System.Drawing.Size(59, 17);
            this.rbPartner.TabIndex = 2;
            this.rbPartner.TabStop = true;
            this.rbPartner.Text = "Partner";
            // 
            // lblZuordnung
            // 
            this.lblZuordnung.AutoSize = true;
            this.lblZuordnung.Location = new System.Drawing.Point(12, 4);
            this.lblZuordnung.Name = "lblZuordnung";
            this.lblZuordnung.Size = new System.Drawing.Size(62, 13);
            this.lblZuordnung.TabIndex = 0;
            this.lblZuordnung.Text = "Zuordnung:";
            // 
            // rbInteressent
            // 
            this.rbInteressent.AutoSize = true;
            this.rbInteressent.Location = new System.Drawing.Point(117, 1);
            this.rbInteressent.Name = "rbInteressent";
            this.rbInteressent.Size = new System.Drawing.Size(77, 17);
            this.rbInteressent.TabIndex = 1;
            this.rbInteressent.TabStop = true;
            this.rbInteressent.Text = "Interessent";
            this.rbInteressent.CheckedChanged += new System.EventHandler(this.rbInteressent_CheckedChanged);
            // 
            // lblRenteProJahr
            // 
            this.lblRenteProJahr.AutoSize = true;
            this.lblRenteProJahr.Location = new System.Drawing.Point(18, 86);
            this.lblRenteProJahr.Name = "lblRenteProJahr";
            this.lblRenteProJahr.Size = new System.Drawing.Size(139, 13);
            this.lblRenteProJahr.TabIndex = 3;
            this.lblRenteProJahr.Text = "Kapitalleistung nach Steuer:";
            // 
            // lblFaellig
            // 
            this.lblFaellig.AutoSize = true;
            this.lblFaellig.Location = new System.Drawing.Point(18, 59);
            this.lblFaellig.Name = "lblFaellig";
            this.lblFaellig.Size = new System.Drawing.Size(109, 13);
            this.lblFaellig.TabIndex = 1;
            this.lblFaellig.Text = "Jahr der Auszahlung :";
            // 
            // lblBezeichnung
            // 
            this.lblBezeichnung.AutoSize = true;
            this.lblBezeichnung.Location = new System.Drawing.Point(12, 35);
            this.lblBezeichnung.Name = "lblBezeichnung";
            this.lblBezeichnung.Size = new System.Drawing.Size(72, 13);
            this.lblBezeichnung.TabIndex = 1;
            this.lblBezeichnung.Text = "Bezeichnung:";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(84, 13);
            this.label2.TabIndex = 13;
            this.label2.Text = "Zusatzangaben:";
            // 
            // Zusatzangaben
            // 
            this.Zusatzangaben.Location = new System.Drawing.Point(15, 96);
            this.Zusatzangaben.Multiline = true;
            this.Zusatzangaben.Name = "Zusatzangaben";
            this.Zusatzangaben.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
            this.Zusatzangaben.Size = new System.Drawing.Size(331, 63);
            this.Zusatzangaben.TabIndex = 3;
            this.Zusatzangaben.Validated += new System.EventHandler(this.Zusatzangaben_Validated);
            // 
            // EingabeSonstigeErloese
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(364, 323);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.Zusatzangaben);
            this.Controls.Add(this.Bezeichnung);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.lblBezeichnung);
            this.Name = "EingabeSonstigeErloese";
            this.Text = "EingabeSonstigeErloese";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeSonstigeErloese_FormClosing);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblBezeichnung, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.Bezeichnung, 0);
            this.Controls.SetChildIndex(this.Zusatzangaben, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neJahrAuszahlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
            this.pnlZuordnung.ResumeLayout(false);
            this.pnlZuordnung.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private Infragistics.Win.UltraWinEditors.UltraTextEditor Bezeichnung;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        protected Common_UI.Components.Input.CurrencyInput neKapital;
        private Infragistics.Win.Misc.UltraPanel pnlZuordnung;
        private System.Windows.Forms.RadioButton rbPartner;
        private Infragistics.Win.Misc.UltraLabel lblZuordnung;
        private System.Windows.Forms.RadioButton rbInteressent;
        private Infragistics.Win.Misc.UltraLabel lblRenteProJahr;
        private Infragistics.Win.Misc.UltraLabel lblFaellig;
        private Infragistics.Win.Misc.UltraLabel lblBezeichnung;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor Zusatzangaben;
        private Common_UI.Components.Input.IntegerInput neJahrAuszahlung;
    }
}
