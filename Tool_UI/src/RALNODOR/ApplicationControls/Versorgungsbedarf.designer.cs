namespace Tool_UI.RALNODOR.ApplicationControls
{
    partial class Versorgungsbedarf {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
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
        private void InitializeComponent() {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabEhegatte = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.versorgungsbedarfVI = new Common_UI.CustomControls.Biometrie.Versorgungsbedarf();
            this.uTabEhegatte = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.versorgungsbedarfPA = new Common_UI.CustomControls.Biometrie.Versorgungsbedarf();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.uTabEhegatte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.versorgungsbedarfVI);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(783, 538);
            // 
            // versorgungsbedarfVI
            // 
            this.versorgungsbedarfVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.versorgungsbedarfVI.Location = new System.Drawing.Point(3, 3);
            this.versorgungsbedarfVI.Name = "versorgungsbedarfVI";
            this.versorgungsbedarfVI.Size = new System.Drawing.Size(778, 564);
            this.versorgungsbedarfVI.TabIndex = 0;
            // 
            // uTabEhegatte
            // 
            this.uTabEhegatte.Controls.Add(this.versorgungsbedarfPA);
            this.uTabEhegatte.Location = new System.Drawing.Point(2, 24);
            this.uTabEhegatte.Name = "uTabEhegatte";
            this.uTabEhegatte.Size = new System.Drawing.Size(783, 538);
            // 
            // versorgungsbedarfPA
            // 
            this.versorgungsbedarfPA.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.versorgungsbedarfPA.Location = new System.Drawing.Point(3, 3);
            this.versorgungsbedarfPA.Name = "versorgungsbedarfPA";
            this.versorgungsbedarfPA.Size = new System.Drawing.Size(778, 530);
            this.versorgungsbedarfPA.TabIndex = 0;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.uTabEhegatte);
            this.ultraTabControl1.Location = new System.Drawing.Point(10, 3);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(787, 564);
            this.ultraTabControl1.TabIndex = 0;
            ultraTab1.Key = "uTabInteressent";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Interessent";
            ultraTab1.Visible = false;
            uTabEhegatte.Key = "uTabEhegatte";
            uTabEhegatte.TabPage = this.uTabEhegatte;
            uTabEhegatte.Text = "Partner";
            uTabEhegatte.Visible = false;
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            uTabEhegatte});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(783, 538);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(10, 3);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(787, 22);
            this.lblHinweis.TabIndex = 322;
            this.lblHinweis.Text = "Für Rentner, Pensionäre ist die Ermittlung des Lebenseinkommens und des Versorgung" +
                "sbedarfs nicht vorgesehen.";
            this.lblHinweis.Visible = false;
            // 
            // Versorgungsbedarf
            // 
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.lblHinweis);
            this.Name = "Versorgungsbedarf";
            this.Size = new System.Drawing.Size(936, 639);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.uTabEhegatte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

		}

		#endregion

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Common_UI.CustomControls.Biometrie.Versorgungsbedarf versorgungsbedarfVI;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabEhegatte;
        private Common_UI.CustomControls.Biometrie.Versorgungsbedarf versorgungsbedarfPA;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
    }
}
