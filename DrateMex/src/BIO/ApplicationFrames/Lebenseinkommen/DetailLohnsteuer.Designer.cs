#pragma warning disable 1591

namespace DrateMex.BIO.ApplicationFrames.Lebenseinkommen
{
    partial class DetailLohnsteuer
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
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.neHinzuBetrag = new Common_UI.Components.Input.CurrencyInput();
            this.neFreibetrag = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHinzuBetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFreibetrag)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(404, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(218, 106);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(92, 106);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // neHinzuBetrag
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHinzuBetrag.Appearance = appearance5;
            this.neHinzuBetrag.AutoSize = false;
            this.neHinzuBetrag.Location = new System.Drawing.Point(264, 70);
            this.neHinzuBetrag.Name = "neHinzuBetrag";
            this.neHinzuBetrag.PromptChar = ' ';
            this.neHinzuBetrag.Size = new System.Drawing.Size(117, 22);
            this.neHinzuBetrag.TabIndex = 324;
            this.neHinzuBetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neHinzuBetrag.Validated += new System.EventHandler(this.neHinzuBetrag_Validated);
            // 
            // neFreibetrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFreibetrag.Appearance = appearance1;
            this.neFreibetrag.AutoSize = false;
            this.neFreibetrag.Location = new System.Drawing.Point(264, 44);
            this.neFreibetrag.Name = "neFreibetrag";
            this.neFreibetrag.PromptChar = ' ';
            this.neFreibetrag.Size = new System.Drawing.Size(117, 22);
            this.neFreibetrag.TabIndex = 323;
            this.neFreibetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neFreibetrag.Validated += new System.EventHandler(this.neFreibetrag_Validated);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(12, 70);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(216, 22);
            this.label7.TabIndex = 330;
            this.label7.Text = "Hinzurechnungsbetrag pro Jahr";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(12, 44);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(216, 22);
            this.label6.TabIndex = 329;
            this.label6.Text = "Freibetrag pro Jahr";
            // 
            // DetailLohnsteuer
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(404, 135);
            this.Controls.Add(this.neHinzuBetrag);
            this.Controls.Add(this.neFreibetrag);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Name = "DetailLohnsteuer";
            this.Text = "DetailLohnsteuer";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label6, 0);
            this.Controls.SetChildIndex(this.label7, 0);
            this.Controls.SetChildIndex(this.neFreibetrag, 0);
            this.Controls.SetChildIndex(this.neHinzuBetrag, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHinzuBetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFreibetrag)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private Common_UI.Components.Input.CurrencyInput neHinzuBetrag;
        private Common_UI.Components.Input.CurrencyInput neFreibetrag;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;

    }
}

#pragma warning restore 1591
