/*
 * Dialog that shows a SchichtenDetailCtrl, which the constructor fills by calling setData right
 * after the designer code creates it. btnOk only closes the form and sets no DialogResult.
 */
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.SzenarioDaten;
using System.Windows.Forms;
using Common_UI.CustomControls.Schichtenvergleich;

namespace Common_UI.ApplicationFrames
{
    public class Detailauswertung : UIDetailmasken
    {

        private System.ComponentModel.IContainer components;
        private SchichtenDetailCtrl schichtenDetailCtrl1;

        public Detailauswertung()
        {
            InitializeComponent();
            // setData takes no arguments, so the control gets no input from this form. It must run
            // after InitializeComponent, which creates schichtenDetailCtrl1.
            schichtenDetailCtrl1.setData();
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        private void InitializeComponent()
        {
            this.schichtenDetailCtrl1 = new Common_UI.CustomControls.Schichtenvergleich.SchichtenDetailCtrl();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(771, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(89, 13);
            this.lblTitel.Text = "Detailauswertung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(401, 598);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(332, 598);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(btnOk_Click);
            // 
            // schichtenDetailCtrl1
            // 
            this.schichtenDetailCtrl1.Location = new System.Drawing.Point(3, 37);
            this.schichtenDetailCtrl1.Margin = new System.Windows.Forms.Padding(0);
            this.schichtenDetailCtrl1.Name = "schichtenDetailCtrl1";
            this.schichtenDetailCtrl1.Size = new System.Drawing.Size(759, 539);
            this.schichtenDetailCtrl1.TabIndex = 32;
            this.schichtenDetailCtrl1.Tag = "transparent";
            // 
            // Detailauswertung
            // 
            this.ClientSize = new System.Drawing.Size(771, 627);
            this.Controls.Add(this.schichtenDetailCtrl1);
            this.Name = "Detailauswertung";
            this.Titel = "Detailauswertung";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.schichtenDetailCtrl1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
