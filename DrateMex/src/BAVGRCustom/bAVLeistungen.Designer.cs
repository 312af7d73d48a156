namespace DrateMex.BAVGRCustom
{
	partial class bAVLeistungen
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

		#region Vom Komponenten-Designer generierter Code

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabVI = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.uCbAVLeistungenVI = new UCbAVLeistungen();
            this.uTabPA = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.uCbAVLeistungenPA = new UCbAVLeistungen();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.utabVI.SuspendLayout();
            this.uTabPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabVI
            // 
            this.utabVI.Controls.Add(this.uCbAVLeistungenVI);
            this.utabVI.Location = new System.Drawing.Point(-10000, -10000);
            this.utabVI.Name = "utabVI";
            this.utabVI.Size = new System.Drawing.Size(795, 541);
            // 
            // uCbAVLeistungenVI
            // 
            this.uCbAVLeistungenVI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.uCbAVLeistungenVI.Location = new System.Drawing.Point(0, 0);
            this.uCbAVLeistungenVI.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVI.Name = "uCbAVLeistungenVI";
            this.uCbAVLeistungenVI.Size = new System.Drawing.Size(795, 541);
            this.uCbAVLeistungenVI.TabIndex = 0;
            this.uCbAVLeistungenVI.Tag = "transparent";
            // 
            // uTabPA
            // 
            this.uTabPA.Controls.Add(this.uCbAVLeistungenPA);
            this.uTabPA.Location = new System.Drawing.Point(2, 24);
            this.uTabPA.Name = "uTabPA";
            this.uTabPA.Size = new System.Drawing.Size(795, 541);
            // 
            // uCbAVLeistungenPA
            // 
            this.uCbAVLeistungenPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.uCbAVLeistungenPA.Location = new System.Drawing.Point(0, 0);
            this.uCbAVLeistungenPA.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenPA.Name = "uCbAVLeistungenPA";
            this.uCbAVLeistungenPA.Size = new System.Drawing.Size(795, 541);
            this.uCbAVLeistungenPA.TabIndex = 0;
            this.uCbAVLeistungenPA.Tag = "transparent";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabVI);
            this.ultraTabControl1.Controls.Add(this.uTabPA);
            this.ultraTabControl1.Location = new System.Drawing.Point(6, 4);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(799, 567);
            this.ultraTabControl1.TabIndex = 1;
            ultraTab1.Key = "utabVI";
            ultraTab1.TabPage = this.utabVI;
            ultraTab1.Text = "Interessent";
            ultraTab2.Key = "uTabPA";
            ultraTab2.TabPage = this.uTabPA;
            ultraTab2.Text = "Partner";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(795, 541);
            // 
            // bAVLeistungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "bAVLeistungen";
            this.Size = new System.Drawing.Size(808, 574);
            this.utabVI.ResumeLayout(false);
            this.uTabPA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
		}

		private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabVI;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabPA;
        private UCbAVLeistungen uCbAVLeistungenVI;
        private UCbAVLeistungen uCbAVLeistungenPA;

		#endregion
	}
}
