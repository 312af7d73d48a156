namespace Tool_UI.PVR.ApplicationControls
{
    partial class Auswertung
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
        /// </summary>
        private void InitializeComponent()
        {
            this.chkRisikoanalyse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRisikoanalyse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.SuspendLayout();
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
            // utabReport
            // 
            this.utabReport.Location = new System.Drawing.Point(1, 23);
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
            this.chkRisikoanalyse.Text = "Ihre Pflegelücke";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(234, 107);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 42;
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
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            this.grpInhalte.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRisikoanalyse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRisikoanalyse;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
    }
}
