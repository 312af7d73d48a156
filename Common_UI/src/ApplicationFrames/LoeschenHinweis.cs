/*
 * A yes/no confirmation dialog. The constructor puts the caller's message into the label, and the
 * "Ja" and "Nein" buttons set DialogResult to OK or Cancel before closing. A caller that shows the
 * dialog modally reads the user's choice from the returned result.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Summary description for LoeschenHinweis.
    /// </summary>
    public class LoeschenHinweis : UIDetailmasken
    {
        #region Constructors, Destructors
        public LoeschenHinweis(String text) : base()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            
            // This must run after InitializeComponent, because that method creates
            // lblLoeschenText; the assignment also replaces the designer's placeholder sentence.
            lblLoeschenText.Text = text;
            setVisualStyle();
        }
        #endregion
        #region Events

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // The result is set before Close so that ShowDialog returns OK; closing a modal form
            // without a result yields Cancel.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }
        #endregion
        #region Dispose

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // When disposing is false the call comes from the finalizer, and the managed
            // components must not be touched.
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        #endregion

        #region Vom Windows Form-Designer generierter Code
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblLoeschenText;

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(LoeschenHinweis));
            this.lblLoeschenText = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(345, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(69, 18);
            this.lblTitel.Text = "Löschen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(184, 95);
            this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
            this.btnAbbrechen.Text = "Nein";
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(62, 95);
            this.btnOk.Size = new System.Drawing.Size(98, 25);
            this.btnOk.Text = "Ja";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblLoeschenText
            // 
            this.lblLoeschenText.Location = new System.Drawing.Point(13, 39);
            this.lblLoeschenText.Name = "lblLoeschenText";
            this.lblLoeschenText.Size = new System.Drawing.Size(332, 48);
            this.lblLoeschenText.TabIndex = 6;
            this.lblLoeschenText.Text = "Möchten Sie den Kunden \"Name_{VI}\" inkl. aller durchgeführten Beratungen wirklich l" +
    "öschen?";
            // 
            // LoeschenHinweis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(345, 129);
            this.Controls.Add(this.lblLoeschenText);
            this.Name = "LoeschenHinweis";
            this.Text = "LoeschenHinweis";
            this.Titel = "Löschen";
            this.Controls.SetChildIndex(this.lblLoeschenText, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
