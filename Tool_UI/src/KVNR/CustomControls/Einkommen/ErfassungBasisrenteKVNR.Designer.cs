namespace Tool_UI.KVNR.CustomControls.Einkommen
{
    partial class ErfassungBasisrenteKVNR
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
            this.calcBasisrente = new Common_UI.ButtonControls.CalcButton();
            this.naBeitraegeBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).BeginInit();
            this.SuspendLayout();
            // 
            // calcBasisrente
            // 
            this.calcBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.calcBasisrente.BackColor = System.Drawing.Color.Blue;
            this.calcBasisrente.ForeColor = System.Drawing.Color.Blue;
            this.calcBasisrente.Location = new System.Drawing.Point(254, 2);
            this.calcBasisrente.Name = "calcBasisrente";
            this.calcBasisrente.Size = new System.Drawing.Size(22, 22);
            this.calcBasisrente.TabIndex = 7;
            this.calcBasisrente.TabStop = false;
            this.calcBasisrente.Tag = "calcButton";
            this.calcBasisrente.Click += new System.EventHandler(this.calcBasisrente_Click);
            // 
            // naBeitraegeBasisrente
            // 
            this.naBeitraegeBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitraegeBasisrente.Appearance = appearance1;
            this.naBeitraegeBasisrente.AutoSize = false;
            this.naBeitraegeBasisrente.Location = new System.Drawing.Point(284, 2);
            this.naBeitraegeBasisrente.Name = "naBeitraegeBasisrente";
            this.naBeitraegeBasisrente.PromptChar = ' ';
            this.naBeitraegeBasisrente.ReadOnly = true;
            this.naBeitraegeBasisrente.Size = new System.Drawing.Size(96, 22);
            this.naBeitraegeBasisrente.TabIndex = 6;
            this.naBeitraegeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitraegeBasisrente.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(245, 22);
            this.label2.TabIndex = 5;
            this.label2.Text = "Jahresbeitrag Basisrente";
            // 
            // ErfassungBasisrenteKVNR
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.calcBasisrente);
            this.Controls.Add(this.naBeitraegeBasisrente);
            this.Controls.Add(this.label2);
            this.Name = "ErfassungBasisrenteKVNR";
            this.Size = new System.Drawing.Size(380, 26);            
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeBasisrente)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Common_Base_Calc.Types.Enums.VIPA vipa;    
        private Common_UI.ButtonControls.CalcButton calcBasisrente;
        private Common_UI.Components.Input.CurrencyInput naBeitraegeBasisrente;
        private Infragistics.Win.Misc.UltraLabel label2;
    }
}
