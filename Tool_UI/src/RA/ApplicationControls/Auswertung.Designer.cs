namespace Tool_UI.RA.ApplicationControls
{
    partial class Auswertung
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.chkRisikoanalyse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.Beratungsdatum);
            this.grpInhalte.Controls.Add(this.label3);
            this.grpInhalte.Controls.Add(this.chkRisikoanalyse);
            this.grpInhalte.Controls.SetChildIndex(this.chkRisikoanalyse, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label3, 0);
            this.grpInhalte.Controls.SetChildIndex(this.Beratungsdatum, 0);
            // 
            // chkRisikoanalyse
            // 
            this.chkRisikoanalyse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRisikoanalyse.Checked = true;
            this.chkRisikoanalyse.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRisikoanalyse.Location = new System.Drawing.Point(22, 81);
            this.chkRisikoanalyse.Name = "chkRisikoanalyse";
            this.chkRisikoanalyse.Size = new System.Drawing.Size(307, 19);
            this.chkRisikoanalyse.TabIndex = 37;
            this.chkRisikoanalyse.Text = "Ihre benötigte Risikoabdeckung";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(257, 107);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 42;
            this.Beratungsdatum.Tag = null;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(24, 107);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 41;
            this.label3.Text = "Analyse vom";
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRisikoanalyse;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
    }
}
