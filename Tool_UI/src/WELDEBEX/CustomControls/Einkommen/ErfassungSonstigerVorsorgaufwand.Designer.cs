namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    partial class ErfassungSonstigerVorsorgaufwand
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput naBeitraegeEingabe;
        private Common_UI.Components.Input.CurrencyInput naBeitragSum;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragZahlungsweise;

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
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitraegeEingabe = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitragSum = new Common_UI.Components.Input.CurrencyInput();
            this.cbBeitragZahlungsweise = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeEingabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragSum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragZahlungsweise)).BeginInit();
            this.SuspendLayout();
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(245, 22);
            this.label2.TabIndex = 6;
            this.label2.Text = "Jahresbeitrag Basisrente";
            // 
            // naBeitraegeEingabe
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitraegeEingabe.Appearance = appearance1;
            this.naBeitraegeEingabe.AutoSize = false;
            this.naBeitraegeEingabe.Location = new System.Drawing.Point(254, 2);
            this.naBeitraegeEingabe.Name = "naBeitraegeEingabe";
            this.naBeitraegeEingabe.PromptChar = ' ';
            this.naBeitraegeEingabe.Size = new System.Drawing.Size(96, 22);
            this.naBeitraegeEingabe.TabIndex = 7;
            this.naBeitraegeEingabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ComponentsOnly;
            this.naBeitraegeEingabe.TabStop = false;
            this.naBeitraegeEingabe.ValueChanged += new System.EventHandler(this.naBeitraegeEingabe_ValueChanged);
            // 
            // naBeitragSum
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragSum.Appearance = appearance2;
            this.naBeitragSum.AutoSize = false;
            this.naBeitragSum.Location = new System.Drawing.Point(473, 2);
            this.naBeitragSum.Name = "naBeitragSum";
            this.naBeitragSum.PromptChar = ' ';
            this.naBeitragSum.ReadOnly = true;
            this.naBeitragSum.Size = new System.Drawing.Size(96, 22);
            this.naBeitragSum.TabIndex = 8;
            this.naBeitragSum.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ComponentsOnly;
            this.naBeitragSum.TabStop = false;
            // 
            // cbBeitragZahlungsweise
            // 
            this.cbBeitragZahlungsweise.DisplayMember = "Value";
            this.cbBeitragZahlungsweise.DropDownListWidth = 111;
            this.cbBeitragZahlungsweise.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragZahlungsweise.Location = new System.Drawing.Point(356, 3);
            this.cbBeitragZahlungsweise.Name = "cbBeitragZahlungsweise";
            this.cbBeitragZahlungsweise.Size = new System.Drawing.Size(111, 21);
            this.cbBeitragZahlungsweise.TabIndex = 13;
            this.cbBeitragZahlungsweise.ValueMember = "Key";
            this.cbBeitragZahlungsweise.ValueChanged += new System.EventHandler(this.cbBeitragZahlungsweise_ValueChanged);
            // 
            // ErfassungSonstigerVorsorgaufwand
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cbBeitragZahlungsweise);
            this.Controls.Add(this.naBeitragSum);
            this.Controls.Add(this.naBeitraegeEingabe);
            this.Controls.Add(this.label2);
            this.Name = "ErfassungSonstigerVorsorgaufwand";
            this.Size = new System.Drawing.Size(582, 29);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeEingabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragSum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragZahlungsweise)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
