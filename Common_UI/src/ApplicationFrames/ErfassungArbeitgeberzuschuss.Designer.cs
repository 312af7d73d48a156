namespace Common_UI.ApplicationFrames
{
    partial class ErfassungArbeitgeberzuschuss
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
            this.grpHoechstbeitragBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI = new Infragistics.Win.Misc.UltraLabel();
            this.naWeitergabe = new Common_UI.Components.Input.CurrencyInput();
            this.chkWeitergabe = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neVLArbeitgeberzuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neProzentualerZuschussInput = new Common_UI.Components.Input.PercentageInput();
            this.neUmwandlung = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.neProzentualerZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.neFixerZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblProzentualerZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpHoechstbeitragBasisrente)).BeginInit();
            this.grpHoechstbeitragBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLArbeitgeberzuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschussInput)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmwandlung)).BeginInit();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).BeginInit();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(639, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(110, 14);
            this.lblTitel.Text = "Arbeitgeberzuschuss";
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(230, 312);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(356, 312);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // grpHoechstbeitragBasisrente
            // 
            this.grpHoechstbeitragBasisrente.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.naWeitergabe);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.chkWeitergabe);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neVLArbeitgeberzuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label6);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label5);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neProzentualerZuschussInput);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neUmwandlung);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label4);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.panel2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neProzentualerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neFixerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.neBruttobeitrag);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.lblProzentualerZuschuss);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label2);
            this.grpHoechstbeitragBasisrente.Controls.Add(this.label1);
            this.grpHoechstbeitragBasisrente.Location = new System.Drawing.Point(14, 46);
            this.grpHoechstbeitragBasisrente.Name = "grpHoechstbeitragBasisrente";
            this.grpHoechstbeitragBasisrente.Size = new System.Drawing.Size(614, 260);
            this.grpHoechstbeitragBasisrente.TabIndex = 32;
            this.grpHoechstbeitragBasisrente.Text = "Arbeitgeberzuschuss pro Monat";
            // 
            // chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
            // 
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Location = new System.Drawing.Point(466, 191);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag";
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.Size = new System.Drawing.Size(15, 22);
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.TabIndex = 314;
            this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_CheckedChanged);
            // 
            // lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI
            // 
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Location = new System.Drawing.Point(6, 191);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI";
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Size = new System.Drawing.Size(433, 22);
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.TabIndex = 313;
            this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
            // 
            // naWeitergabe
            // 
            this.naWeitergabe.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naWeitergabe.AutoSize = false;
            this.naWeitergabe.Location = new System.Drawing.Point(498, 59);
            this.naWeitergabe.Name = "naWeitergabe";
            this.naWeitergabe.PromptChar = ' ';
            this.naWeitergabe.ReadOnly = true;
            this.naWeitergabe.Size = new System.Drawing.Size(105, 22);
            this.naWeitergabe.TabIndex = 25;
            this.naWeitergabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWeitergabe.TabStop = false;
            // 
            // chkWeitergabe
            // 
            this.chkWeitergabe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabe.Location = new System.Drawing.Point(5, 59);
            this.chkWeitergabe.Name = "chkWeitergabe";
            this.chkWeitergabe.Size = new System.Drawing.Size(476, 22);
            this.chkWeitergabe.TabIndex = 24;
            this.chkWeitergabe.Text = "abzgl. Sozialversicherungsersparnis des AG als Zuschuss";
            this.chkWeitergabe.CheckedChanged += new System.EventHandler(this.chkWeitergabe_CheckedChanged);
            // 
            // neVLArbeitgeberzuschuss
            // 
            this.neVLArbeitgeberzuschuss.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLArbeitgeberzuschuss.AutoSize = false;
            this.neVLArbeitgeberzuschuss.Location = new System.Drawing.Point(498, 125);
            this.neVLArbeitgeberzuschuss.Name = "neVLArbeitgeberzuschuss";
            this.neVLArbeitgeberzuschuss.PromptChar = ' ';
            this.neVLArbeitgeberzuschuss.Size = new System.Drawing.Size(105, 22);
            this.neVLArbeitgeberzuschuss.TabIndex = 15;
            this.neVLArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLArbeitgeberzuschuss.Validated += new System.EventHandler(this.neVLArbeitgeberzuschuss_Validated);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 125);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(448, 22);
            this.label6.TabIndex = 23;
            this.label6.Text = "abzgl. umgewandelter VL-Zuschuss pro Monat";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(460, 158);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(35, 22);
            this.label5.TabIndex = 22;
            this.label5.Text = "in €";
            // 
            // neProzentualerZuschussInput
            // 
            this.neProzentualerZuschussInput.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neProzentualerZuschussInput.AutoSize = false;
            this.neProzentualerZuschussInput.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neProzentualerZuschussInput.Location = new System.Drawing.Point(345, 158);
            this.neProzentualerZuschussInput.Margin = new System.Windows.Forms.Padding(0);
            this.neProzentualerZuschussInput.MaskInput = "nnn.nn\\%";
            this.neProzentualerZuschussInput.MaxValue = 100;
            this.neProzentualerZuschussInput.Name = "neProzentualerZuschussInput";
            this.neProzentualerZuschussInput.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neProzentualerZuschussInput.PromptChar = ' ';
            this.neProzentualerZuschussInput.Size = new System.Drawing.Size(105, 22);
            this.neProzentualerZuschussInput.TabIndex = 21;
            this.neProzentualerZuschussInput.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzentualerZuschussInput.Validated += new System.EventHandler(this.neProzentualerZuschussInput_Validated);
            // 
            // neUmwandlung
            // 
            this.neUmwandlung.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmwandlung.AutoSize = false;
            this.neUmwandlung.Location = new System.Drawing.Point(498, 226);
            this.neUmwandlung.Name = "neUmwandlung";
            this.neUmwandlung.PromptChar = ' ';
            this.neUmwandlung.ReadOnly = true;
            this.neUmwandlung.Size = new System.Drawing.Size(105, 22);
            this.neUmwandlung.TabIndex = 20;
            this.neUmwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmwandlung.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 226);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(448, 22);
            this.label4.TabIndex = 19;
            this.label4.Text = "= Entgeltumwandlung pro Monat";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(6, 217);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(596, 1);
            this.panel2.TabIndex = 17;
            // 
            // neProzentualerZuschuss
            // 
            this.neProzentualerZuschuss.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neProzentualerZuschuss.AutoSize = false;
            this.neProzentualerZuschuss.Location = new System.Drawing.Point(498, 158);
            this.neProzentualerZuschuss.Name = "neProzentualerZuschuss";
            this.neProzentualerZuschuss.PromptChar = ' ';
            this.neProzentualerZuschuss.ReadOnly = true;
            this.neProzentualerZuschuss.Size = new System.Drawing.Size(105, 22);
            this.neProzentualerZuschuss.TabIndex = 13;
            this.neProzentualerZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzentualerZuschuss.TabStop = false;
            // 
            // neFixerZuschuss
            // 
            this.neFixerZuschuss.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerZuschuss.AutoSize = false;
            this.neFixerZuschuss.Location = new System.Drawing.Point(498, 92);
            this.neFixerZuschuss.Name = "neFixerZuschuss";
            this.neFixerZuschuss.PromptChar = ' ';
            this.neFixerZuschuss.Size = new System.Drawing.Size(105, 22);
            this.neFixerZuschuss.TabIndex = 11;
            this.neFixerZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerZuschuss.Validated += new System.EventHandler(this.neFixerZuschuss_Validated);
            // 
            // neBruttobeitrag
            // 
            this.neBruttobeitrag.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttobeitrag.AutoSize = false;
            this.neBruttobeitrag.Location = new System.Drawing.Point(498, 26);
            this.neBruttobeitrag.Name = "neBruttobeitrag";
            this.neBruttobeitrag.PromptChar = ' ';
            this.neBruttobeitrag.ReadOnly = true;
            this.neBruttobeitrag.Size = new System.Drawing.Size(105, 22);
            this.neBruttobeitrag.TabIndex = 8;
            this.neBruttobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttobeitrag.TabStop = false;
            // 
            // lblProzentualerZuschuss
            // 
            this.lblProzentualerZuschuss.Location = new System.Drawing.Point(6, 158);
            this.lblProzentualerZuschuss.Name = "lblProzentualerZuschuss";
            this.lblProzentualerZuschuss.Size = new System.Drawing.Size(328, 22);
            this.lblProzentualerZuschuss.TabIndex = 4;
            this.lblProzentualerZuschuss.Text = "abzgl. prozentualer Zuschuss auf Entgeltumwandlung in %";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 92);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(448, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "abzgl. fixer Zuschuss pro Monat";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(448, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Bruttobeitrag pro Monat";
            // 
            // ErfassungArbeitgeberzuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(639, 347);
            this.Controls.Add(this.grpHoechstbeitragBasisrente);
            this.Name = "ErfassungArbeitgeberzuschuss";
            this.Text = "Arbeitgeberzuschuss";
            this.Titel = "Arbeitgeberzuschuss";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.grpHoechstbeitragBasisrente, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ErfassungArbeitgeberzuschuss_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.grpHoechstbeitragBasisrente)).EndInit();
            this.grpHoechstbeitragBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLArbeitgeberzuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschussInput)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmwandlung)).EndInit();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttobeitrag)).EndInit();
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpHoechstbeitragBasisrente;
        private Infragistics.Win.Misc.UltraLabel lblProzentualerZuschuss;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Components.Input.CurrencyInput neProzentualerZuschuss;
        private Components.Input.CurrencyInput neFixerZuschuss;
        private Components.Input.CurrencyInput neBruttobeitrag;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Common_UI.Components.Input.CurrencyInput neUmwandlung;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.PercentageInput neProzentualerZuschussInput;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.Components.Input.CurrencyInput neVLArbeitgeberzuschuss;
        private Infragistics.Win.Misc.UltraLabel label6;        
        private Common_UI.Components.Input.CurrencyInput naWeitergabe;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabe;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        private Infragistics.Win.Misc.UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI;
    }
}
