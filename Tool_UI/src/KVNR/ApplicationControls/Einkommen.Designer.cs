#pragma warning disable 1591
#region Using Directives

using System.Drawing;

using Infragistics.Win;
using Infragistics.Win.Misc;
using System.Windows.Forms;

#endregion

#region Namespace Directive

namespace Tool_UI.KVNR.ApplicationControls
{

#endregion

    partial class Einkommen
    {
        #region Instance Fields

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private Tool_UI.KVNR.CustomControls.Einkommen.ErfassungBasisrenteKVNR erfassungBasisrenteKVNRVI;
        private Tool_UI.KVNR.CustomControls.Einkommen.ErfassungBasisrenteKVNR erfassungBasisrenteKVNR_PA;
        private Tool_UI.KVNR.CustomControls.Einkommen.ErfassungKV erfassungKVVI;
        private Tool_UI.KVNR.CustomControls.Einkommen.ErfassungKV erfassungKVPA;
        private Infragistics.Win.Misc.UltraGroupBox gbHinweis;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;

        #endregion

        #region Protected Methods

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }

            base.Dispose(disposing);
        }

        #endregion

        #region Private Methods

        #region Component Designer generated code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf mit dem Code-Editor nicht geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.erfassungKVPA = new Tool_UI.KVNR.CustomControls.Einkommen.ErfassungKV();
            this.erfassungKVVI = new Tool_UI.KVNR.CustomControls.Einkommen.ErfassungKV();
            this.erfassungBasisrenteKVNRVI = new Tool_UI.KVNR.CustomControls.Einkommen.ErfassungBasisrenteKVNR();
            this.erfassungBasisrenteKVNR_PA = new Tool_UI.KVNR.CustomControls.Einkommen.ErfassungBasisrenteKVNR();
            this.gbHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.grpEinkommenVI.SuspendLayout();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            this.grpNettoeinkommen.SuspendLayout();
            this.gbHinweis.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpSozialversicherungVI
            // 
            this.grpSozialversicherungVI.Controls.Add(this.erfassungBasisrenteKVNRVI);
            this.grpSozialversicherungVI.Size = new System.Drawing.Size(397, 84);
            this.grpSozialversicherungVI.Text = "Altersvorsorgeaufwendungen - Interessent";
            this.grpSozialversicherungVI.Controls.SetChildIndex(this.erfassungBasisrenteKVNRVI, 0);
            this.grpSozialversicherungVI.Controls.SetChildIndex(this.detailmaskeSozialversicherung1, 0);
            // 
            // detailmaskeSozialversicherung1
            // 
            this.detailmaskeSozialversicherung1.Size = new System.Drawing.Size(386, 27);
            // 
            // grpSozialversicherungPartner
            // 
            this.grpSozialversicherungPartner.Controls.Add(this.erfassungBasisrenteKVNR_PA);
            this.grpSozialversicherungPartner.Size = new System.Drawing.Size(397, 84);
            this.grpSozialversicherungPartner.Text = "Altersvorsorgeaufwendungen - Partner";
            this.grpSozialversicherungPartner.Controls.SetChildIndex(this.erfassungBasisrenteKVNR_PA, 0);
            this.grpSozialversicherungPartner.Controls.SetChildIndex(this.detailmaskeSozialversicherung2, 0);
            // 
            // detailmaskeSozialversicherung2
            // 
            this.detailmaskeSozialversicherung2.Size = new System.Drawing.Size(387, 29);
            // 
            // grpNettoeinkommen
            // 
            this.grpNettoeinkommen.Location = new System.Drawing.Point(772, 407);
            this.grpNettoeinkommen.Visible = false;
            // 
            // btnEinkommenDetailVI
            // 
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnEinkommenDetailPA
            // 
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // erfassungKVPA
            // 
            this.erfassungKVPA.Location = new System.Drawing.Point(413, 218);
            this.erfassungKVPA.Name = "erfassungKVPA";
            this.erfassungKVPA.Size = new System.Drawing.Size(397, 236);
            this.erfassungKVPA.TabIndex = 5;
            // 
            // erfassungKVVI
            // 
            this.erfassungKVVI.Location = new System.Drawing.Point(9, 218);
            this.erfassungKVVI.Name = "erfassungKVVI";
            this.erfassungKVVI.Size = new System.Drawing.Size(397, 236);
            this.erfassungKVVI.TabIndex = 4;
            // 
            // erfassungBasisrenteKVNRVI
            // 
            this.erfassungBasisrenteKVNRVI.Location = new System.Drawing.Point(6, 51);
            this.erfassungBasisrenteKVNRVI.Name = "erfassungBasisrenteKVNRVI";
            this.erfassungBasisrenteKVNRVI.Size = new System.Drawing.Size(380, 26);
            this.erfassungBasisrenteKVNRVI.TabIndex = 6;
            // 
            // erfassungBasisrenteKVNR_PA
            // 
            this.erfassungBasisrenteKVNR_PA.Location = new System.Drawing.Point(6, 51);
            this.erfassungBasisrenteKVNR_PA.Name = "erfassungBasisrenteKVNR_PA";
            this.erfassungBasisrenteKVNR_PA.Size = new System.Drawing.Size(382, 26);
            this.erfassungBasisrenteKVNR_PA.TabIndex = 7;
            // 
            // gbHinweis
            // 
            this.gbHinweis.Controls.Add(this.lblHinweis);
            this.gbHinweis.Location = new System.Drawing.Point(12, 460);
            this.gbHinweis.Name = "gbHinweis";
            this.gbHinweis.Size = new System.Drawing.Size(584, 41);
            this.gbHinweis.TabIndex = 9;
            this.gbHinweis.TabStop = false;
            this.gbHinweis.Text = "Hinweis";
            this.gbHinweis.Visible = false;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(18, 15);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(560, 22);
            this.lblHinweis.TabIndex = 7;
            this.lblHinweis.Text = "Bitte wählen Sie zumindest einen Vorschlag, damit eine Berechnung durchgeführt wer" +
    "den kann.";
            // 
            // Einkommen
            // 
            this.Controls.Add(this.gbHinweis);
            this.Controls.Add(this.erfassungKVPA);
            this.Controls.Add(this.erfassungKVVI);
            this.Name = "Einkommen";
            this.Size = new System.Drawing.Size(792, 587);
            this.Controls.SetChildIndex(this.pnlPartner, 0);
            this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex(this.erfassungKVVI, 0);
            this.Controls.SetChildIndex(this.erfassungKVPA, 0);
            this.Controls.SetChildIndex(this.gbHinweis, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            this.grpNettoeinkommen.ResumeLayout(false);
            this.gbHinweis.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        #endregion

    }
}
#pragma warning restore 1591
