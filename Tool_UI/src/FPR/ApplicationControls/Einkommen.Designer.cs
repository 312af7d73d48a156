namespace Tool_UI.FPR.ApplicationControls
{
    partial class Einkommen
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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBerechnungsvorgaben.SuspendLayout();
            this.grpEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnRechnerSteuersatzLeistungsphase
            // 
            this.btnRechnerSteuersatzLeistungsphase.Location = new System.Drawing.Point(265, 48);
            // 
            // btnSteuersatzAnsparphase
            // 
            this.btnSteuersatzAnsparphase.Location = new System.Drawing.Point(240, 22);
            // 
            // btnInfoGrenzsteuerssatzAnsparphase
            // 
            this.btnInfoGrenzsteuerssatzAnsparphase.Location = new System.Drawing.Point(265, 22);
            // 
            // btnRentenbeginn
            // 
            this.btnRentenbeginn.Visible = false;
            // 
            // lblJahre
            // 
            this.lblJahre.Visible = false;
            // 
            // lblBeginn
            // 
            this.lblBeginn.Visible = false;
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.Visible = false;
            // 
            // grpBerechnungsvorgaben
            // 
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(397, 79);
            // 
            // neGrenzsteuersatzLeistungsphase
            // 
            this.neGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(290, 48);
            // 
            // neGrenzsteuersatzAnsparphase
            // 
            this.neGrenzsteuersatzAnsparphase.Location = new System.Drawing.Point(290, 22);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 22);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 48);
            // 
            // btnEinkommenDetailVI
            // 
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnEinkommenDetailPA
            // 
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // Einkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Einkommen";
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            this.grpEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        
    }
}
