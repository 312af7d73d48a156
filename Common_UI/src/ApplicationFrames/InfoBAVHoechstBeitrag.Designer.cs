namespace Common_UI.ApplicationFrames
{
    partial class InfoBAVHoechstBeitrag
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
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

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InfoBAVHoechstBeitrag));
            this.grpHoechstbeitragBAV = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.neHoechstbeitragMonat = new Common_UI.Components.Input.CurrencyInput();
            this.lblHoechstbetragMonat = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.neBestehenderPensionsfonds = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendePensionskasse = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeDirektversicherung363 = new Common_UI.Components.Input.CurrencyInput();
            this.neHoechstbeitragBAV = new Common_UI.Components.Input.CurrencyInput();
            this.lblPlichtversorungPA = new Infragistics.Win.Misc.UltraLabel();
            this.lblBasisrenteVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblPlichtversorungVI = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpHoechstbeitragBAV.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(632, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(108, 18);
            this.lblTitel.Text = "Höchstbeitrag";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(401, 239);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(268, 234);
            this.btnOk.Size = new System.Drawing.Size(111, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpHoechstbeitragBAV
            // 
            this.grpHoechstbeitragBAV.Controls.Add(this.btnInfo);
            this.grpHoechstbeitragBAV.Controls.Add(this.neHoechstbeitragMonat);
            this.grpHoechstbeitragBAV.Controls.Add(this.lblHoechstbetragMonat);
            this.grpHoechstbeitragBAV.Controls.Add(this.panel2);
            this.grpHoechstbeitragBAV.Controls.Add(this.neBestehenderPensionsfonds);
            this.grpHoechstbeitragBAV.Controls.Add(this.neBestehendePensionskasse);
            this.grpHoechstbeitragBAV.Controls.Add(this.neBestehendeDirektversicherung363);
            this.grpHoechstbeitragBAV.Controls.Add(this.neHoechstbeitragBAV);
            this.grpHoechstbeitragBAV.Controls.Add(this.lblPlichtversorungPA);
            this.grpHoechstbeitragBAV.Controls.Add(this.lblBasisrenteVI);
            this.grpHoechstbeitragBAV.Controls.Add(this.lblPlichtversorungVI);
            this.grpHoechstbeitragBAV.Controls.Add(this.label1);
            this.grpHoechstbeitragBAV.Location = new System.Drawing.Point(12, 38);
            this.grpHoechstbeitragBAV.Name = "grpHoechstbeitragBAV";
            this.grpHoechstbeitragBAV.Size = new System.Drawing.Size(614, 190);
            this.grpHoechstbeitragBAV.TabIndex = 32;
            this.grpHoechstbeitragBAV.TabStop = false;
            this.grpHoechstbeitragBAV.Text = "Höchstbeitrag";
            // 
            // btnInfo
            // 
            this.btnInfo.Location = new System.Drawing.Point(472, 26);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.TabIndex = 21;
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // neHoechstbeitragMonat
            // 
            this.neHoechstbeitragMonat.Location = new System.Drawing.Point(498, 156);
            this.neHoechstbeitragMonat.Name = "neHoechstbeitragMonat";
            this.neHoechstbeitragMonat.ReadOnly = true;
            this.neHoechstbeitragMonat.Size = new System.Drawing.Size(105, 22);
            this.neHoechstbeitragMonat.TabIndex = 20;
            this.neHoechstbeitragMonat.TabStop = false;
            this.neHoechstbeitragMonat.Tag = null;
            // 
            // lblHoechstbetragMonat
            // 
            this.lblHoechstbetragMonat.Location = new System.Drawing.Point(6, 156);
            this.lblHoechstbetragMonat.Name = "lblHoechstbetragMonat";
            this.lblHoechstbetragMonat.Size = new System.Drawing.Size(448, 22);
            this.lblHoechstbetragMonat.TabIndex = 19;
            this.lblHoechstbetragMonat.Text = "= verbleibender Höchstbeitrag pro Monat";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(6, 140);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(598, 1);
            this.panel2.TabIndex = 17;
            // 
            // neBestehenderPensionsfonds
            // 
            this.neBestehenderPensionsfonds.Location = new System.Drawing.Point(498, 104);
            this.neBestehenderPensionsfonds.Name = "neBestehenderPensionsfonds";
            this.neBestehenderPensionsfonds.ReadOnly = true;
            this.neBestehenderPensionsfonds.Size = new System.Drawing.Size(105, 22);
            this.neBestehenderPensionsfonds.TabIndex = 13;
            this.neBestehenderPensionsfonds.TabStop = false;
            this.neBestehenderPensionsfonds.Tag = null;
            // 
            // neBestehendePensionskasse
            // 
            this.neBestehendePensionskasse.Location = new System.Drawing.Point(498, 78);
            this.neBestehendePensionskasse.Name = "neBestehendePensionskasse";
            this.neBestehendePensionskasse.ReadOnly = true;
            this.neBestehendePensionskasse.Size = new System.Drawing.Size(105, 22);
            this.neBestehendePensionskasse.TabIndex = 12;
            this.neBestehendePensionskasse.TabStop = false;
            this.neBestehendePensionskasse.Tag = null;
            // 
            // neBestehendeDirektversicherung363
            // 
            this.neBestehendeDirektversicherung363.Location = new System.Drawing.Point(498, 52);
            this.neBestehendeDirektversicherung363.Name = "neBestehendeDirektversicherung363";
            this.neBestehendeDirektversicherung363.ReadOnly = true;
            this.neBestehendeDirektversicherung363.Size = new System.Drawing.Size(105, 22);
            this.neBestehendeDirektversicherung363.TabIndex = 11;
            this.neBestehendeDirektversicherung363.TabStop = false;
            this.neBestehendeDirektversicherung363.Tag = null;
            // 
            // neHoechstbeitragBAV
            // 
            this.neHoechstbeitragBAV.Location = new System.Drawing.Point(498, 26);
            this.neHoechstbeitragBAV.Name = "neHoechstbeitragBAV";
            this.neHoechstbeitragBAV.ReadOnly = true;
            this.neHoechstbeitragBAV.Size = new System.Drawing.Size(105, 22);
            this.neHoechstbeitragBAV.TabIndex = 8;
            this.neHoechstbeitragBAV.TabStop = false;
            this.neHoechstbeitragBAV.Tag = null;
            // 
            // lblPlichtversorungPA
            // 
            this.lblPlichtversorungPA.Location = new System.Drawing.Point(6, 78);
            this.lblPlichtversorungPA.Name = "lblPlichtversorungPA";
            this.lblPlichtversorungPA.Size = new System.Drawing.Size(448, 22);
            this.lblPlichtversorungPA.TabIndex = 5;
            this.lblPlichtversorungPA.Text = "abzgl. Beitrag bestehende Pensionskasse pro Monat";
            // 
            // lblBasisrenteVI
            // 
            this.lblBasisrenteVI.Location = new System.Drawing.Point(6, 104);
            this.lblBasisrenteVI.Name = "lblBasisrenteVI";
            this.lblBasisrenteVI.Size = new System.Drawing.Size(448, 22);
            this.lblBasisrenteVI.TabIndex = 4;
            this.lblBasisrenteVI.Text = "abzgl. Beitrag bestehender Pensionsfonds pro Monat";
            // 
            // lblPlichtversorungVI
            // 
            this.lblPlichtversorungVI.Location = new System.Drawing.Point(6, 52);
            this.lblPlichtversorungVI.Name = "lblPlichtversorungVI";
            this.lblPlichtversorungVI.Size = new System.Drawing.Size(448, 22);
            this.lblPlichtversorungVI.TabIndex = 3;
            this.lblPlichtversorungVI.Text = "abzgl. Beitrag bestehende Direktversicherung nach § 3 Nr. 63 EStG pro Monat";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(448, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Höchstbeitrag für bAV nach § 3 Nr. 63 EStG pro Monat";
            // 
            // InfoBAVHoechstBeitrag
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(632, 266);
            this.Controls.Add(this.grpHoechstbeitragBAV);
            this.Name = "InfoBAVHoechstBeitrag";
            this.Text = "Höchstbeitrag";
            this.Titel = "Höchstbeitrag";
            this.Controls.SetChildIndex(this.grpHoechstbeitragBAV, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpHoechstbeitragBAV.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpHoechstbeitragBAV;
        private Infragistics.Win.Misc.UltraLabel lblPlichtversorungPA;
        private Infragistics.Win.Misc.UltraLabel lblBasisrenteVI;
        private Infragistics.Win.Misc.UltraLabel lblPlichtversorungVI;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neBestehenderPensionsfonds;
        private Common_UI.Components.Input.CurrencyInput neBestehendePensionskasse;
        private Common_UI.Components.Input.CurrencyInput neBestehendeDirektversicherung363;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragBAV;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Common_UI.Components.Input.CurrencyInput neHoechstbeitragMonat;
        private Infragistics.Win.Misc.UltraLabel lblHoechstbetragMonat;
        protected Common_UI.ButtonControls.InfoButton btnInfo;
    }
}
