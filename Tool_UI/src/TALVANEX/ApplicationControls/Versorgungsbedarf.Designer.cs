using Infragistics.Win.UltraWinTabControl;

namespace Tool_UI.TALVANEX.ApplicationControls
{
    partial class Versorgungsbedarf
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
		private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private UltraTabPageControl ultraTabPageControl1;
		private UltraTabPageControl ultraTabPageControl2;
        private Common_UI.CustomControls.Biometrie.Absicherungsbedarf absicherungsbedarfVI;
        private Common_UI.CustomControls.Biometrie.Absicherungsbedarf absicherungsbedarfPA;
        private Infragistics.Win.Misc.UltraLabel lblLedigOhneKind;
		private Infragistics.Win.Misc.UltraLabel lblRentnerPesionaerVI;
		private Infragistics.Win.Misc.UltraLabel lblRentnerPesionaerPA;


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
			this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.lblRentnerPesionaerVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblLedigOhneKind = new Infragistics.Win.Misc.UltraLabel();
			this.absicherungsbedarfVI = new Common_UI.CustomControls.Biometrie.Absicherungsbedarf();
			this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.lblRentnerPesionaerPA = new Infragistics.Win.Misc.UltraLabel();
			this.absicherungsbedarfPA = new Common_UI.CustomControls.Biometrie.Absicherungsbedarf();
			this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.ultraTabPageControl1.SuspendLayout();
			this.ultraTabPageControl2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
			this.ultraTabControl1.SuspendLayout();
			this.SuspendLayout();
			// 
			// ultraTabPageControl1
			// 
			this.ultraTabPageControl1.Controls.Add(this.lblRentnerPesionaerVI);
			this.ultraTabPageControl1.Controls.Add(this.lblLedigOhneKind);
			this.ultraTabPageControl1.Controls.Add(this.absicherungsbedarfVI);
			this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabPageControl1.Name = "ultraTabPageControl1";
			this.ultraTabPageControl1.Size = new System.Drawing.Size(766, 540);
			// 
			// lblRentnerPesionaerVI
			// 
			this.lblRentnerPesionaerVI.Location = new System.Drawing.Point(3, 3);
			this.lblRentnerPesionaerVI.Name = "lblRentnerPesionaerVI";
			this.lblRentnerPesionaerVI.Size = new System.Drawing.Size(753, 22);
			this.lblRentnerPesionaerVI.TabIndex = 2;
			this.lblRentnerPesionaerVI.Text = "Für Rentner, Pensionäre ist eine Berechnung nicht vorgesehen.";
			this.lblRentnerPesionaerVI.Visible = false;
			// 
			// lblLedigOhneKind
			// 
			this.lblLedigOhneKind.Location = new System.Drawing.Point(3, 3);
			this.lblLedigOhneKind.Name = "lblLedigOhneKind";
			this.lblLedigOhneKind.Size = new System.Drawing.Size(759, 22);
			this.lblLedigOhneKind.TabIndex = 1;
			this.lblLedigOhneKind.Text = "Für Ledige ohne Kinder ist eine Berechnung nicht vorgesehen.";
			this.lblLedigOhneKind.Visible = false;
			// 
			// absicherungsbedarfVI
			// 
			this.absicherungsbedarfVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.absicherungsbedarfVI.Location = new System.Drawing.Point(3, 3);
			this.absicherungsbedarfVI.Name = "absicherungsbedarfVI";
			this.absicherungsbedarfVI.Size = new System.Drawing.Size(759, 539);
			this.absicherungsbedarfVI.TabIndex = 0;
			// 
			// ultraTabPageControl2
			// 
			this.ultraTabPageControl2.Controls.Add(this.lblRentnerPesionaerPA);
			this.ultraTabPageControl2.Controls.Add(this.absicherungsbedarfPA);
			this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 23);
			this.ultraTabPageControl2.Name = "ultraTabPageControl2";
			this.ultraTabPageControl2.Size = new System.Drawing.Size(766, 540);
			// 
			// lblRentnerPesionaerPA
			// 
			this.lblRentnerPesionaerPA.Location = new System.Drawing.Point(3, 3);
			this.lblRentnerPesionaerPA.Name = "lblRentnerPesionaerPA";
			this.lblRentnerPesionaerPA.Size = new System.Drawing.Size(753, 22);
			this.lblRentnerPesionaerPA.TabIndex = 3;
			this.lblRentnerPesionaerPA.Text = "Für Rentner, Pensionäre ist eine Berechnung nicht vorgesehen.";
			this.lblRentnerPesionaerPA.Visible = false;
			// 
			// absicherungsbedarfPA
			// 
			this.absicherungsbedarfPA.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.absicherungsbedarfPA.Location = new System.Drawing.Point(3, 3);
			this.absicherungsbedarfPA.Name = "absicherungsbedarfPA";
			this.absicherungsbedarfPA.Size = new System.Drawing.Size(759, 542);
			this.absicherungsbedarfPA.TabIndex = 1;
			// 
			// ultraTabControl1
			// 
			this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
			this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
			this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
			this.ultraTabControl1.Location = new System.Drawing.Point(18, 3);
			this.ultraTabControl1.Name = "ultraTabControl1";
			this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.ultraTabControl1.Size = new System.Drawing.Size(770, 566);
			this.ultraTabControl1.TabIndex = 0;
			ultraTab1.Key = "VI";
			ultraTab1.TabPage = this.ultraTabPageControl1;
			ultraTab1.Text = "Interessent";
			ultraTab2.Key = "PA";
			ultraTab2.TabPage = this.ultraTabPageControl2;
			ultraTab2.Text = "Partner";
			this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
			this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
			// 
			// ultraTabSharedControlsPage1
			// 
			this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(766, 540);
			// 
			// Absicherungsluecke
			// 
			this.Controls.Add(this.ultraTabControl1);
			this.Name = "Absicherungsluecke";
			this.Size = new System.Drawing.Size(792, 587);
			this.ultraTabPageControl1.ResumeLayout(false);
			this.ultraTabPageControl2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
			this.ultraTabControl1.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		#endregion
	}
}
