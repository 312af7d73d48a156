namespace Common_UI.ApplicationFrames {
    public partial class ErfassungBestehendeBasisrente : Common_UI.ApplicationImplementation.Base.UIDetailmasken {
        protected void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;

            schichtenBasis1.setData(Kunde, Common_Base_Calc.Types.Enums.VersorgungsSchicht.ErsteSchicht, 
                new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Enums.VersorgungswegType>
                    { Common_Base_Calc.Types.Enums.VersorgungswegType.Versicherung }, "Bestehende Verträge", true, null);

            updating = false;
        }

        private void btnOk_Click(object sender, System.EventArgs e) {
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.schichtenBasis1 = new Common_UI.Versorgungssituation.SchichtenBasisVorsorge();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(706, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(171, 13);
            this.lblTitel.Text = "Erfassung bestehende Basisrenten";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(474, 314);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(310, 314);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // schichtenBasis1
            // 
            this.schichtenBasis1.BackColor = System.Drawing.SystemColors.Control;
            this.schichtenBasis1.Location = new System.Drawing.Point(12, 38);
            this.schichtenBasis1.Name = "schichtenBasis1";
            this.schichtenBasis1.Size = new System.Drawing.Size(682, 270);
            this.schichtenBasis1.TabIndex = 61;
            this.schichtenBasis1.TabStop = false;
            // 
            // ErfassungBestehendeBasisrente
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(706, 348);
            this.Controls.Add(this.schichtenBasis1);
            this.Name = "ErfassungBestehendeBasisrente";
            this.Text = "Erfassung bestehende Basisrenten";
            this.Titel = "Erfassung bestehende Basisrenten";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.schichtenBasis1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        public Common_UI.Versorgungssituation.SchichtenBasisVorsorge schichtenBasis1;
    }
}
