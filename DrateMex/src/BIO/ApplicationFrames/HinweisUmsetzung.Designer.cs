using System;
using System.ComponentModel;
using System.Resources;
using System.Windows.Forms;

namespace DrateMex.BIO.ApplicationFrames
{
    partial class HinweisUmsetzung
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel label1;

        /// <summary>
        /// Bereinigung aller verwendeten Ressourcen.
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

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof (HinweisUmsetzung));
            label1 = new Infragistics.Win.Misc.UltraLabel();
            pnlHeader.ClientArea.SuspendLayout();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new System.Drawing.Size(512, 32);
            // 
            // lblTitel
            // 
            lblTitel.Size = new System.Drawing.Size(277, 14);
            lblTitel.Text = "Hinweis";
            // 
            // btnAbbrechen
            // 
            btnAbbrechen.Location = new System.Drawing.Point(272, 208);
            btnAbbrechen.Text = "Nein";
            // 
            // btnOk
            // 
            btnOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            btnOk.Location = new System.Drawing.Point(152, 208);
            btnOk.Text = "Ja";
            btnOk.Click += new System.EventHandler(btnOk_Click);
            // 
            // label1
            // 
            label1.Location = new System.Drawing.Point(8, 41);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(492, 164);
            label1.TabIndex = 32;
            label1.Tag = "labelTop";
            label1.Text = resources.GetString("label1.Text");
            // 
            // HinweisUmsetzung
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            CancelButton = btnAbbrechen;
            ClientSize = new System.Drawing.Size(512, 237);
            Controls.Add(label1);
            Name = "HinweisUmsetzung";
            Text = "Hinweis";
            Titel = "Hinweis";
            Controls.SetChildIndex(label1, 0);
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            pnlHeader.ClientArea.ResumeLayout(false);
            pnlHeader.ClientArea.PerformLayout();
            pnlHeader.ResumeLayout(false);
            ResumeLayout(false);
        }

        #endregion
    }
}
