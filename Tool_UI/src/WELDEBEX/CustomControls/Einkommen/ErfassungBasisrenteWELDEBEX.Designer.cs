namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    partial class ErfassungBasisrenteWELDEBEX
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Common_UI.Components.Input.CurrencyInput naBeitraegeBasisrente;
        private Infragistics.Win.Misc.UltraLabel label2;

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
            this.naBeitraegeBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).BeginInit();
            this.SuspendLayout();
            // 
            // naBeitraegeBasisrente
            // 
            this.naBeitraegeBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles) ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitraegeBasisrente.Appearance = appearance1;
            this.naBeitraegeBasisrente.AutoSize = false;
            this.naBeitraegeBasisrente.Location = new System.Drawing.Point(284, 2);
            this.naBeitraegeBasisrente.Name = "naBeitraegeBasisrente";
            this.naBeitraegeBasisrente.PromptChar = ' ';
            this.naBeitraegeBasisrente.Size = new System.Drawing.Size(96, 22);
            this.naBeitraegeBasisrente.TabIndex = 6;
            this.naBeitraegeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ComponentsOnly;
            this.naBeitraegeBasisrente.TabStop = false;
            this.naBeitraegeBasisrente.ValueChanged += new System.EventHandler(this.naBeitraegeBasisrente_ValueChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(245, 22);
            this.label2.TabIndex = 5;
            this.label2.Text = "Jahresbeitrag Basisrente";
            // 
            // ErfassungBasisrenteWELDEBEX
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.naBeitraegeBasisrente);
            this.Controls.Add(this.label2);
            this.Name = "ErfassungBasisrenteWELDEBEX";
            this.Size = new System.Drawing.Size(380, 26);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
