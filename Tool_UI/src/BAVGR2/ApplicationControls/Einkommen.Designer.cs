namespace Tool_UI.BAVGR2.ApplicationControls
{
    partial class Einkommen
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Tool_UI.BAVGR2.CustomControls.UCEinkommen ucEinkommenVI;
        private Tool_UI.BAVGR2.CustomControls.UCEinkommen ucEinkommenPA;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab utabVI = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabPA = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEinkommenVI = new Tool_UI.BAVGR2.CustomControls.UCEinkommen();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEinkommenPA = new Tool_UI.BAVGR2.CustomControls.UCEinkommen();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ucEinkommenVI);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEinkommenVI
            // 
            this.ucEinkommenVI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEinkommenVI.Location = new System.Drawing.Point(0, 0);
            this.ucEinkommenVI.Margin = new System.Windows.Forms.Padding(0);
            this.ucEinkommenVI.Name = "ucEinkommenVI";
            this.ucEinkommenVI.Size = new System.Drawing.Size(795, 541);
            this.ucEinkommenVI.TabIndex = 0;
            this.ucEinkommenVI.Tag = "transparent";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ucEinkommenPA);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEinkommenPA
            // 
            this.ucEinkommenPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEinkommenPA.Location = new System.Drawing.Point(0, 0);
            this.ucEinkommenPA.Margin = new System.Windows.Forms.Padding(0);
            this.ucEinkommenPA.Name = "ucEinkommenPA";
            this.ucEinkommenPA.Size = new System.Drawing.Size(795, 541);
            this.ucEinkommenPA.TabIndex = 0;
            this.ucEinkommenPA.Tag = "transparent";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(6, 4);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(799, 567);
            this.ultraTabControl1.TabIndex = 0;
            utabVI.Key = "utabVI";
            utabVI.TabPage = this.ultraTabPageControl1;
            utabVI.Text = "Interessent";
            uTabPA.Key = "utabPA";
            uTabPA.TabPage = this.ultraTabPageControl2;
            uTabPA.Text = "Partner";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            utabVI,
            uTabPA});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(795, 541);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(7, 10);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(722, 213);
            this.lblHinweis.TabIndex = 2;
            this.lblHinweis.Text = "Sie sind nicht förderfähig. Eine Analyse ist somit nicht möglich.";
            // 
            // Einkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Einkommen";
            this.Size = new System.Drawing.Size(808, 574);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
