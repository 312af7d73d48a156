using Infragistics.Win;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    partial class SituationGKV
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        protected Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
        private Common_UI.Components.Input.CurrencyInput naGesamtbeitrag;
        public Common_UI.ButtonControls.CalcButton calcGesamtbeitrag;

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
            Appearance appearance1 = new Appearance();
            Appearance appearance2 = new Appearance();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.calcGesamtbeitrag = new Common_UI.ButtonControls.CalcButton();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).BeginInit();
            this.SuspendLayout();
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(0, 0);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(188, 23);
            this.lblGesamtbeitrag.TabIndex = 35;
            this.lblGesamtbeitrag.Text = "Gesamtbeitrag pro Monat";
            // 
            // naGesamtbeitrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtbeitrag.Appearance = appearance1;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.Location = new System.Drawing.Point(273, 0);
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(109, 22);
            this.naGesamtbeitrag.TabIndex = 34;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ComponentsOnly;
            // 
            // calcGesamtbeitrag
            // 
            appearance2.BackColor = System.Drawing.Color.Blue;
            appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance2.ForeColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.Appearance = appearance2;
            this.calcGesamtbeitrag.BackColorInternal = System.Drawing.Color.White;
            this.calcGesamtbeitrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.calcGesamtbeitrag.ForeColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.Location = new System.Drawing.Point(236, 28);
            this.calcGesamtbeitrag.Name = "calcGesamtbeitrag";
            this.calcGesamtbeitrag.Size = new System.Drawing.Size(146, 25);
            this.calcGesamtbeitrag.TabIndex = 38;
            this.calcGesamtbeitrag.TabStop = false;
            this.calcGesamtbeitrag.Tag = "calcButtonBig";
            this.calcGesamtbeitrag.Text = "Erfassen";
            this.calcGesamtbeitrag.Click += new System.EventHandler(this.calcGesamtbeitrag_Click);
            // 
            // SituationGKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.calcGesamtbeitrag);
            this.Controls.Add(this.lblGesamtbeitrag);
            this.Controls.Add(this.naGesamtbeitrag);
            this.Name = "SituationGKV";
            this.Size = new System.Drawing.Size(385, 59);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
