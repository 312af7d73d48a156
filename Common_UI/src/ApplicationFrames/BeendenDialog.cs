/*
 * Confirmation form on UIDetailmasken that asks whether to quit the application. The OK and
 * Abbrechen buttons set DialogResult to OK or Cancel and close the form, so the code that showed
 * it can read DialogResult afterwards.
 */
namespace Common_UI.ApplicationFrames
{
    using Common_UI.ApplicationImplementation.Base;
    using System;
    using System.Windows.Forms;

    public class BeendenDialog : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel label1;

        public BeendenDialog()
        {
            this.InitializeComponent();
            this.setVisualStyle();
            // Focus starts on the OK button, so pressing Enter confirms quitting.
            base.ActiveControl = this.btnOk;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            base.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            base.Close();
        }

        private void btnOk1_Click(object sender, EventArgs e)
        {
            base.DialogResult = System.Windows.Forms.DialogResult.OK;
            base.Close();
        }

        private void BeendenDialog_Load(object sender, EventArgs e)
        {
            // Set again on Load, so OK has focus when the form first appears even if something
            // changed it after the constructor.
            base.ActiveControl = this.btnOk;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Adds the question label, wires both button clicks and Load, and sets TopMost so the
        /// dialog stays above other windows.
        /// </summary>
        private void InitializeComponent()
        {
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            base.SuspendLayout();
            this.pnlHeader.Size = new System.Drawing.Size(0x10c, 0x20);
            this.lblTitel.Size = new System.Drawing.Size(50, 13);
            this.lblTitel.Text = "Beenden";
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnAbbrechen.Location = new System.Drawing.Point(0x94, 0x4f);
            this.btnAbbrechen.Size = new System.Drawing.Size(0x69, 0x19);
            this.btnAbbrechen.Click += new EventHandler(this.btnCancel_Click);
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 0xd6, 0xe1);
            this.btnOk.Location = new System.Drawing.Point(15, 0x4f);
            this.btnOk.Size = new System.Drawing.Size(0x69, 0x19);
            this.btnOk.Click += new EventHandler(this.btnOk1_Click);
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 0x2d);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(0xc3, 13);
            this.label1.TabIndex = 4;
            this.label1.Text = "Möchten Sie die Anwendung beenden?";
            base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            base.ClientSize = new System.Drawing.Size(0x10c, 0x70);
            base.Controls.Add(this.label1);
            base.Name = "BeendenDialog";
            this.Titel = "Beenden";
            base.TopMost = true;
            base.Load += new EventHandler(this.BeendenDialog_Load);
            base.Controls.SetChildIndex(this.btnOk, 0);
            base.Controls.SetChildIndex(this.btnAbbrechen, 0);
            base.Controls.SetChildIndex(this.label1, 0);
            base.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            base.ResumeLayout(false);
            base.PerformLayout();
        }
    }
}
