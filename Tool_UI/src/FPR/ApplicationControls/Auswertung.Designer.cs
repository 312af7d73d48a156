namespace Tool_UI.FPR.ApplicationControls
{
	partial class Auswertung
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
			if(disposing && (components != null))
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
			this.chkBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkBreakEvenAlter = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkRenditevergleich = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpInhalte.SuspendLayout();
			this.grpDruckoptionen.SuspendLayout();
			this.utabBeratungsprotokoll.SuspendLayout();
			this.utabTabellen.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
			this.utabCtrlAuswertung.SuspendLayout();
			this.utabReport.SuspendLayout();
			this.SuspendLayout();
			// 
			// btnDokumentAnsicht
			// 
			this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			// 
			// grpInhalte
			// 
			this.grpInhalte.Controls.Add(this.chkRenditevergleich);
			this.grpInhalte.Controls.Add(this.chkBreakEvenAlter);
			this.grpInhalte.Controls.Add(this.chkBasisrente);
			this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
			this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkBasisrente, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkBreakEvenAlter, 0);
			this.grpInhalte.Controls.SetChildIndex(this.chkRenditevergleich, 0);
			// 
			// utabCtrlAuswertung
			// 
			this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
			// 
			// utabReport
			// 
			this.utabReport.Location = new System.Drawing.Point(1, 23);
			// 
			// chkBasisrente
			// 
			this.chkBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBasisrente.Checked = true;
			this.chkBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkBasisrente.Location = new System.Drawing.Point(22, 80);
			this.chkBasisrente.Name = "chkBasisrente";
			this.chkBasisrente.Size = new System.Drawing.Size(307, 19);
			this.chkBasisrente.TabIndex = 37;
			this.chkBasisrente.Tag = "ignore";
			this.chkBasisrente.Text = "Basisrente";
			// 
			// chkBreakEvenAlter
			// 
			this.chkBreakEvenAlter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBreakEvenAlter.Checked = true;
			this.chkBreakEvenAlter.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkBreakEvenAlter.Location = new System.Drawing.Point(22, 130);
			this.chkBreakEvenAlter.Name = "chkBreakEvenAlter";
			this.chkBreakEvenAlter.Size = new System.Drawing.Size(307, 19);
			this.chkBreakEvenAlter.TabIndex = 38;
			this.chkBreakEvenAlter.Tag = "ignore";
			this.chkBreakEvenAlter.Text = "Break-Even-Alter";
			// 
			// chkRenditevergleich
			// 
			this.chkRenditevergleich.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkRenditevergleich.Checked = true;
			this.chkRenditevergleich.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkRenditevergleich.Location = new System.Drawing.Point(22, 105);
			this.chkRenditevergleich.Name = "chkRenditevergleich";
			this.chkRenditevergleich.Size = new System.Drawing.Size(307, 19);
			this.chkRenditevergleich.TabIndex = 39;
			this.chkRenditevergleich.Tag = "ignore";
			this.chkRenditevergleich.Text = "Renditevergleich";
			// 
			// Auswertung
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Name = "Auswertung";
			this.grpInhalte.ResumeLayout(false);
			this.grpDruckoptionen.ResumeLayout(false);
			this.utabBeratungsprotokoll.ResumeLayout(false);
			this.utabTabellen.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
			this.utabCtrlAuswertung.ResumeLayout(false);
			this.utabReport.ResumeLayout(false);
			this.utabReport.PerformLayout();
			this.ResumeLayout(false);

		}

		#endregion

		public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrente;
		public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRenditevergleich;
		public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBreakEvenAlter;
	}
}
