/*
 * Displays VorsorgeErsparnisCtrl in a fixed-size dialog. The constructor only builds the layout
 * and applies the base visual style; it passes no customer data to the control, so what the
 * control shows comes from the control itself.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;


namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Read-only view of the pension savings control. The cancel button is hidden, so the OK
    /// button, labelled as close, is the only button exit.
    /// </summary>
    public class VorsorgeErsparnis : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private Common_UI.CustomControls.VorsorgeErsparnis.VorsorgeErsparnisCtrl vorsorgeErsparnisCtrl1;

        public VorsorgeErsparnis() 
        {
            InitializeComponent();
            setVisualStyle();
        }

        /// <summary>
        /// Closes without setting DialogResult or saving anything.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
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

        /// <summary>
        /// btnOk is the only button given a Click handler here, and it is resized and relabelled to
        /// fit the close text.
        /// </summary>
        private void InitializeComponent()
        {
            this.vorsorgeErsparnisCtrl1 = new Common_UI.CustomControls.VorsorgeErsparnis.VorsorgeErsparnisCtrl();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(827, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(95, 13);
            this.lblTitel.Text = "Vorsorge-Ersparnis";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(430, 629);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(358, 629);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // vorsorgeErsparnisCtrl1
            // 
            this.vorsorgeErsparnisCtrl1.Location = new System.Drawing.Point(12, 38);
            this.vorsorgeErsparnisCtrl1.Name = "vorsorgeErsparnisCtrl1";
            this.vorsorgeErsparnisCtrl1.Size = new System.Drawing.Size(800, 570);
            this.vorsorgeErsparnisCtrl1.TabIndex = 32;
            // 
            // VorsorgeErsparnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(827, 661);
            this.Controls.Add(this.vorsorgeErsparnisCtrl1);
            this.Name = "VorsorgeErsparnis";
            this.Titel = "Vorsorge-Ersparnis";
            this.Controls.SetChildIndex(this.vorsorgeErsparnisCtrl1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
       
    }
}
