namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class ErhoehungsbetragBasisrente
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
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.lblSummeBeitraege = new Infragistics.Win.Misc.UltraLabel();
            this.naAnteil = new Common_UI.Components.Input.CurrencyInput();
            this.naSummeBeitraege = new Common_UI.Components.Input.CurrencyInput();
            this.lblAnteil = new Infragistics.Win.Misc.UltraLabel();
            this.grpErhoehungsbetragBasisrente = new Infragistics.Win.Misc.UltraGroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.naAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeBeitraege)).BeginInit();
            this.grpErhoehungsbetragBasisrente.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblSummeBeitraege
            // 
            this.lblSummeBeitraege.Location = new System.Drawing.Point(8, 19);
            this.lblSummeBeitraege.Name = "lblSummeBeitraege";
            this.lblSummeBeitraege.Size = new System.Drawing.Size(313, 22);
            this.lblSummeBeitraege.TabIndex = 12;
            this.lblSummeBeitraege.Text = "Summe Beiträge";
            // 
            // naAnteil
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAnteil.Appearance = appearance5;
            this.naAnteil.AutoSize = false;
            this.naAnteil.Location = new System.Drawing.Point(425, 48);
            this.naAnteil.MaskInput = "{currency:9.0}";
            this.naAnteil.Name = "naAnteil";
            this.naAnteil.PromptChar = ' ';
            this.naAnteil.ReadOnly = true;
            this.naAnteil.Size = new System.Drawing.Size(93, 22);
            this.naAnteil.TabIndex = 11;
            this.naAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAnteil.TabStop = false;
            // 
            // naSummeBeitraege
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSummeBeitraege.Appearance = appearance6;
            this.naSummeBeitraege.AutoSize = false;
            this.naSummeBeitraege.Location = new System.Drawing.Point(330, 19);
            this.naSummeBeitraege.MaskInput = "{currency:9.0}";
            this.naSummeBeitraege.Name = "naSummeBeitraege";
            this.naSummeBeitraege.PromptChar = ' ';
            this.naSummeBeitraege.ReadOnly = true;
            this.naSummeBeitraege.Size = new System.Drawing.Size(93, 22);
            this.naSummeBeitraege.TabIndex = 10;
            this.naSummeBeitraege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSummeBeitraege.TabStop = false;
            // 
            // lblAnteil
            // 
            this.lblAnteil.Location = new System.Drawing.Point(8, 45);
            this.lblAnteil.Name = "lblAnteil";
            this.lblAnteil.Size = new System.Drawing.Size(313, 22);
            this.lblAnteil.TabIndex = 8;
            this.lblAnteil.Text = "davon {0:P0} (max. {1:C0})";
            // 
            // grpErhoehungsbetragBasisrente
            // 
            this.grpErhoehungsbetragBasisrente.Controls.Add(this.lblSummeBeitraege);
            this.grpErhoehungsbetragBasisrente.Controls.Add(this.naSummeBeitraege);
            this.grpErhoehungsbetragBasisrente.Controls.Add(this.naAnteil);
            this.grpErhoehungsbetragBasisrente.Controls.Add(this.lblAnteil);
            this.grpErhoehungsbetragBasisrente.Location = new System.Drawing.Point(0, 0);
            this.grpErhoehungsbetragBasisrente.Name = "grpErhoehungsbetragBasisrente";
            this.grpErhoehungsbetragBasisrente.Size = new System.Drawing.Size(524, 78);
            this.grpErhoehungsbetragBasisrente.TabIndex = 13;
            this.grpErhoehungsbetragBasisrente.TabStop = false;
            this.grpErhoehungsbetragBasisrente.Text = "Erhöhungsbetrag {0}";
            // 
            // ErhoehungsbetragBasisrente
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpErhoehungsbetragBasisrente);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "ErhoehungsbetragBasisrente";
            this.Size = new System.Drawing.Size(527, 81);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSummeBeitraege)).EndInit();
            this.grpErhoehungsbetragBasisrente.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        #region Private Felder

        private Infragistics.Win.Misc.UltraLabel lblSummeBeitraege;
        private Components.Input.CurrencyInput naAnteil;
        private Components.Input.CurrencyInput naSummeBeitraege;
        private Infragistics.Win.Misc.UltraLabel lblAnteil;
        private Infragistics.Win.Misc.UltraGroupBox grpErhoehungsbetragBasisrente;

        #endregion
    }
}
