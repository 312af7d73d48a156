namespace DrateMex.BIO.Components.InfoKrankheitsfall
{
    partial class DetailKrankheitsfall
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

        /// <summary>
        /// Required method for Designer support.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DetailKrankheitsfall));
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.infoKrankheitsfall1 = new InfoKrankheitsfall();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(720, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(83, 13);
            this.lblTitel.Text = "Versorgungssituation bei längerer Krankheit";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(376, 663);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(311, 663);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 46);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(705, 73);
            this.label1.TabIndex = 33;
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // infoKrankheitsfall1
            // 
            this.infoKrankheitsfall1.Location = new System.Drawing.Point(12, 133);
            this.infoKrankheitsfall1.Name = "infoKrankheitsfall1";
            this.infoKrankheitsfall1.Size = new System.Drawing.Size(705, 534);
            this.infoKrankheitsfall1.TabIndex = 32;
            this.infoKrankheitsfall1.Tag = "ignore";
            // 
            // DetailKrankheitsfall
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(720, 692);
            this.Controls.Add(this.infoKrankheitsfall1);
            this.Controls.Add(this.label1);
            this.Name = "DetailKrankheitsfall";
            this.Text = "DetailKrankheitsfall";
            this.Titel = "Versorgungssituation bei längerer Krankheit";
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.infoKrankheitsfall1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }

        private InfoKrankheitsfall infoKrankheitsfall1;
        private Infragistics.Win.Misc.UltraLabel label1;
    }
}
