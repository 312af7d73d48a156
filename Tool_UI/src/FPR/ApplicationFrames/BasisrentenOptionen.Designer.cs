namespace Tool_UI.FPR.ApplicationFrames
{
    public class BasisrentenOptionen : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.CustomControls.Beitragserfassung.Basisrentenerfassung rrp1;

        public BasisrentenOptionen()
        {
            InitializeComponent();
        }

        public BasisrentenOptionen(Common_Core.Model.SzenarioDaten.VersorgungswegRente renteNeu, bool isProduktVarianteAenderbar, bool monatswerteNeu, bool showButtonSteuerersparnisNeu, bool showBeitragsvorgabeNeu, bool showProduktvarianteNeu, bool showButtonHoechstbeitragNeu, string fileNameInfoBox)
        {
            InitializeComponent();

            rrp1.setData(renteNeu, isProduktVarianteAenderbar, monatswerteNeu, showButtonSteuerersparnisNeu, showBeitragsvorgabeNeu, showProduktvarianteNeu, showButtonHoechstbeitragNeu, fileNameInfoBox);
        }

        /// <summary>
        /// Resets all values to before, if the user did not press "OK"
        /// </summary>
        /// <param name="e"></param>
        protected override void OnFormClosing(System.Windows.Forms.FormClosingEventArgs e)
        {
            base.OnFormClosing(e);

            if (this.DialogResult != System.Windows.Forms.DialogResult.OK)
            {
                this.rrp1.resetValues();
            }
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// Bereinigen aller verwendeten Ressourcen.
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
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rrp1 = new Common_UI.CustomControls.Beitragserfassung.Basisrentenerfassung();
            this.pnlHeader.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(493, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(249, 150);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(145, 150);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.rrp1);
            this.panel1.Location = new System.Drawing.Point(3, 38);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(488, 109);
            this.panel1.TabIndex = 32;
            // 
            // rrp1
            // 
            this.rrp1.Location = new System.Drawing.Point(4, -301);
            this.rrp1.Name = "rrp1";
            this.rrp1.Size = new System.Drawing.Size(484, 410);
            this.rrp1.TabIndex = 0;
            // 
            // RRPOptionen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(493, 187);
            this.Controls.Add(this.panel1);
            this.Name = "RRPOptionen";
            this.Text = "RPPOptionen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.panel1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

    }
}
