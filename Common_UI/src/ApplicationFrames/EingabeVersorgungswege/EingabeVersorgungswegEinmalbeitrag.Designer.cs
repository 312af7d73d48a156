namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    partial class EingabeVersorgungswegEinmalbeitrag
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
            this.pnlZinsSpareinlageWertpapiere = new Infragistics.Win.Misc.UltraPanel();
            this.neRenditeNachSteuer = new Common_UI.Components.Input.PercentageInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.pnlZuordnung = new Infragistics.Win.Misc.UltraPanel();
            this.rbPartner = new System.Windows.Forms.RadioButton();
            this.lblZuordnung = new Infragistics.Win.Misc.UltraLabel();
            this.rbInteressent = new System.Windows.Forms.RadioButton();
            this.lblRenteProJahr = new Infragistics.Win.Misc.UltraLabel();
            this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.Zusatzangaben = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.pnlZinsSpareinlageWertpapiere.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeNachSteuer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            this.pnlZuordnung.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(358, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.TabIndex = 0;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(195, 291);
            this.btnAbbrechen.TabIndex = 6;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(69, 291);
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
            this.groupBox1.Controls.Add(this.pnlZinsSpareinlageWertpapiere);
            this.groupBox1.Controls.Add(this.neKapital);
            this.groupBox1.Controls.Add(this.pnlZuordnung);
            this.groupBox1.Controls.Add(this.lblRenteProJahr);
            this.groupBox1.Location = new System.Drawing.Point(15, 168);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(331, 114);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            // 
            // pnlZinsSpareinlageWertpapiere
            // 
            // 
            // pnlZinsSpareinlageWertpapiere.ClientArea
            // 
            this.pnlZinsSpareinlageWertpapiere.ClientArea.Controls.Add(this.neRenditeNachSteuer);
            this.pnlZinsSpareinlageWertpapiere.ClientArea.Controls.Add(this.label1);
            this.pnlZinsSpareinlageWertpapiere.Location = new System.Drawing.Point(6, 74);
            this.pnlZinsSpareinlageWertpapiere.Name = "pnlZinsSpareinlageWertpapiere";
            this.pnlZinsSpareinlageWertpapiere.Size = new System.Drawing.Size(319, 34);
            this.pnlZinsSpareinlageWertpapiere.TabIndex = 3;
            // 
            // neRenditeNachSteuer
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.neRenditeNachSteuer.Appearance = appearance1;
            this.neRenditeNachSteuer.AutoSize = false;
            this.neRenditeNachSteuer.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeNachSteuer.Location = new System.Drawing.Point(212, 6);
            this.neRenditeNachSteuer.Margin = new System.Windows.Forms.Padding(0);
            this.neRenditeNachSteuer.MaskInput = "nnn.nn\\%";
            this.neRenditeNachSteuer.MaxValue = ((object)(100));
            this.neRenditeNachSteuer.Name = "neRenditeNachSteuer";
            this.neRenditeNachSteuer.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeNachSteuer.PromptChar = ' ';
            this.neRenditeNachSteuer.Size = new System.Drawing.Size(95, 22);
            this.neRenditeNachSteuer.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnRight;
            this.neRenditeNachSteuer.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neRenditeNachSteuer.TabIndex = 1;
            this.neRenditeNachSteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neRenditeNachSteuer.Validated += new System.EventHandler(this.neRenditeNachSteuer_Validated);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(99, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Rendite vor Steuer:";
            // 
            // neKapital
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.neKapital.Appearance = appearance2;
            this.neKapital.AutoSize = false;
            this.neKapital.Location = new System.Drawing.Point(218, 48);
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(95, 22);
            this.neKapital.TabIndex = 2;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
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
            this.rbPartner.Location = new System.Drawing.Point(206, 1);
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
            this.lblRenteProJahr.Location = new System.Drawing.Point(18, 51);
            this.lblRenteProJahr.Name = "lblRenteProJahr";
            this.lblRenteProJahr.Size = new System.Drawing.Size(76, 13);
            this.lblRenteProJahr.TabIndex = 1;
            this.lblRenteProJahr.Text = "aktueller Wert:";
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
            // EingabeVersorgungswegEinmalbeitrag
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(358, 320);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.Zusatzangaben);
            this.Controls.Add(this.Bezeichnung);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.lblBezeichnung);
            this.Name = "EingabeVersorgungswegEinmalbeitrag";
            this.Text = "EingabeVersorgungswegEinmalbeitrag";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeVersorgungswegEinmalbeitrag_FormClosing);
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
            this.pnlZinsSpareinlageWertpapiere.ResumeLayout(false);
            this.pnlZinsSpareinlageWertpapiere.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeNachSteuer)).EndInit();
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
        private Infragistics.Win.Misc.UltraLabel lblBezeichnung;
        private Infragistics.Win.Misc.UltraPanel pnlZinsSpareinlageWertpapiere;
        protected Common_UI.Components.Input.PercentageInput neRenditeNachSteuer;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor Zusatzangaben;
    }
}
