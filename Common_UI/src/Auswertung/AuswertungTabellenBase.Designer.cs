namespace Common_UI.Auswertung
{
	partial class AuswertungTabellenBase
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
			this.components = new System.ComponentModel.Container();
			this.btnTabellenAnzeigen = new Common_UI.ButtonControls.DetailButton();
			this.grpDruckoptionen = new Infragistics.Win.Misc.UltraGroupBox();
			this.cbDruckGrafiken = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.grpAnalysenVorsorgeprodukte = new Infragistics.Win.Misc.UltraGroupBox();
			this.grpVersorgungsAlter = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
			this.grpDruckoptionen.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// btnTabellenAnzeigen
			// 
			this.btnTabellenAnzeigen.BackColor = System.Drawing.Color.White;
			this.btnTabellenAnzeigen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnTabellenAnzeigen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
			this.btnTabellenAnzeigen.ForeColor = System.Drawing.Color.Green;
			this.btnTabellenAnzeigen.Location = new System.Drawing.Point(285, 468);
			this.btnTabellenAnzeigen.Name = "btnTabellenAnzeigen";
			this.btnTabellenAnzeigen.Size = new System.Drawing.Size(150, 25);
			this.btnTabellenAnzeigen.TabIndex = 2;
			this.btnTabellenAnzeigen.TabStop = false;
			this.btnTabellenAnzeigen.Tag = "detailButtonBig";
			this.btnTabellenAnzeigen.Text = "Tabellen anzeigen";
			this.btnTabellenAnzeigen.Click += new System.EventHandler(this.btnTabellenAnzeigen_Click);
			// 
			// grpDruckoptionen
			// 
			this.grpDruckoptionen.Controls.Add(this.cbDruckGrafiken);
			this.grpDruckoptionen.Controls.Add(this.label1);
			this.grpDruckoptionen.Location = new System.Drawing.Point(20, 410);
			this.grpDruckoptionen.Name = "grpDruckoptionen";
			this.grpDruckoptionen.Size = new System.Drawing.Size(732, 48);
			this.grpDruckoptionen.TabIndex = 3;
			this.grpDruckoptionen.Text = "Druckoptionen";
			// 
			// cbDruckGrafiken
			// 
			this.cbDruckGrafiken.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbDruckGrafiken.Location = new System.Drawing.Point(119, 17);
			this.cbDruckGrafiken.Name = "cbDruckGrafiken";
			this.cbDruckGrafiken.Size = new System.Drawing.Size(190, 21);
			this.cbDruckGrafiken.TabIndex = 3;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(9, 17);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(97, 23);
			this.label1.TabIndex = 0;
			this.label1.Text = "Druck Grafiken";
			// 
			// grpAnalysenVorsorgeprodukte
			// 
			this.grpAnalysenVorsorgeprodukte.Location = new System.Drawing.Point(394, 5);
			this.grpAnalysenVorsorgeprodukte.Margin = new System.Windows.Forms.Padding(10);
			this.grpAnalysenVorsorgeprodukte.Name = "grpAnalysenVorsorgeprodukte";
			this.grpAnalysenVorsorgeprodukte.Padding = new System.Windows.Forms.Padding(10);
			this.grpAnalysenVorsorgeprodukte.Size = new System.Drawing.Size(356, 387);
			this.grpAnalysenVorsorgeprodukte.TabIndex = 5;
			this.grpAnalysenVorsorgeprodukte.Text = "Analysen zu empfohlenen Vorsorgeprodukten";
			// 
			// grpVersorgungsAlter
			// 
			this.grpVersorgungsAlter.Location = new System.Drawing.Point(19, 5);
			this.grpVersorgungsAlter.Margin = new System.Windows.Forms.Padding(20, 10, 10, 10);
			this.grpVersorgungsAlter.Name = "grpVersorgungsAlter";
			this.grpVersorgungsAlter.Padding = new System.Windows.Forms.Padding(10);
			this.grpVersorgungsAlter.Size = new System.Drawing.Size(356, 387);
			this.grpVersorgungsAlter.TabIndex = 4;
			this.grpVersorgungsAlter.Text = "Analysen zur Versorgungssituation im Alter";
			// 
			// flowLayoutPanel1
			// 
			// 
			// flowLayoutPanel1.ClientArea
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpVersorgungsAlter);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpAnalysenVorsorgeprodukte);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(760, 404);
			this.flowLayoutPanel1.TabIndex = 6;
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
			this.ultraFlowLayoutManager1.HorizontalGap = 19;
			this.ultraFlowLayoutManager1.WrapItems = false;
			// 
			// AuswertungTabellenBase
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.flowLayoutPanel1);
			this.Controls.Add(this.grpDruckoptionen);
			this.Controls.Add(this.btnTabellenAnzeigen);
			this.Name = "AuswertungTabellenBase";
			this.Size = new System.Drawing.Size(770, 508);
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
			this.grpDruckoptionen.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		public Common_UI.ButtonControls.DetailButton btnTabellenAnzeigen;
		public Infragistics.Win.Misc.UltraGroupBox grpDruckoptionen;
		public Infragistics.Win.UltraWinEditors.UltraComboEditor cbDruckGrafiken;
		public Infragistics.Win.Misc.UltraLabel label1;
		public Infragistics.Win.Misc.UltraGroupBox grpAnalysenVorsorgeprodukte;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		public Infragistics.Win.Misc.UltraGroupBox grpVersorgungsAlter;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
	}
}
