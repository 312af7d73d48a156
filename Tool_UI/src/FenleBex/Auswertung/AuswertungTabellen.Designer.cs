namespace Tool_UI.FenleBex.Auswertung
{
	 public partial class AuswertungTabellen
	 {
		  private System.ComponentModel.IContainer components;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterLeistungsphase;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVAnsparphase_DVPKPF;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterAnsparphase;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVLeistungsphase_DVPKPF;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateLeistungsphase;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateAnsparphase;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteLeistungsphase;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteAnsparphase;

		  private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVAnsparphase_UKDZ;
		  private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVLeistungsphase_UKDZ;
		  private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

		  protected override void Dispose(bool disposing)
		  {
				if (disposing && (components != null))
				{
					 components.Dispose();
				}
				base.Dispose(disposing);
		  }

		  private void InitializeComponent()
		  {
				this.components = new System.ComponentModel.Container();
				this.chkRiesterLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkBAVAnsparphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkRiesterAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkBAVLeistungsphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkPrivateLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkPrivateAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkBasisrenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkBasisrenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
				this.chkBAVAnsparphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.chkBAVLeistungsphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
				this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
				((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
				this.grpDruckoptionen.SuspendLayout();
				((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
				this.grpAnalysenVorsorgeprodukte.SuspendLayout();
				((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).BeginInit();
				this.flowLayoutPanel2.ClientArea.SuspendLayout();
				this.flowLayoutPanel2.SuspendLayout();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).BeginInit();
				((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
				this.SuspendLayout();
				// 
				// grpDruckoptionen
				// 
				this.grpDruckoptionen.Size = new System.Drawing.Size(356, 47);
				// 
				// btnTabellenAnzeigen
				// 
				this.btnTabellenAnzeigen.Location = new System.Drawing.Point(124, 463);
				// 
				// grpAnalysenVorsorgeprodukte
				// 
				this.grpAnalysenVorsorgeprodukte.Controls.Add(this.flowLayoutPanel2);
				// 
				// grpVersorgungsAlter
				// 
				this.grpVersorgungsAlter.Visible = false;
				// 
				// chkRiesterLeistungsphase
				// 
				this.chkRiesterLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkRiesterLeistungsphase.Location = new System.Drawing.Point(15, 165);
				this.chkRiesterLeistungsphase.Name = "chkRiesterLeistungsphase";
				this.chkRiesterLeistungsphase.Size = new System.Drawing.Size(322, 19);
				this.chkRiesterLeistungsphase.TabIndex = 21;
				this.chkRiesterLeistungsphase.Text = "chkRiesterLeistungsphase";
				// 
				// chkBAVAnsparphase_DVPKPF
				// 
				this.chkBAVAnsparphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBAVAnsparphase_DVPKPF.Location = new System.Drawing.Point(15, 50);
				this.chkBAVAnsparphase_DVPKPF.Name = "chkBAVAnsparphase_DVPKPF";
				this.chkBAVAnsparphase_DVPKPF.Size = new System.Drawing.Size(322, 19);
				this.chkBAVAnsparphase_DVPKPF.TabIndex = 18;
				this.chkBAVAnsparphase_DVPKPF.Text = "chkBAVAnsparphase I";
				// 
				// chkRiesterAnsparphase
				// 
				this.chkRiesterAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkRiesterAnsparphase.Location = new System.Drawing.Point(15, 142);
				this.chkRiesterAnsparphase.Name = "chkRiesterAnsparphase";
				this.chkRiesterAnsparphase.Size = new System.Drawing.Size(322, 19);
				this.chkRiesterAnsparphase.TabIndex = 20;
				this.chkRiesterAnsparphase.Text = "chkRiesterAnsparphase";
				// 
				// chkBAVLeistungsphase_DVPKPF
				// 
				this.chkBAVLeistungsphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBAVLeistungsphase_DVPKPF.Location = new System.Drawing.Point(15, 73);
				this.chkBAVLeistungsphase_DVPKPF.Name = "chkBAVLeistungsphase_DVPKPF";
				this.chkBAVLeistungsphase_DVPKPF.Size = new System.Drawing.Size(322, 19);
				this.chkBAVLeistungsphase_DVPKPF.TabIndex = 19;
				this.chkBAVLeistungsphase_DVPKPF.Text = "chkBAVLeistungsphase II";
				// 
				// chkPrivateLeistungsphase
				// 
				this.chkPrivateLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkPrivateLeistungsphase.Location = new System.Drawing.Point(15, 211);
				this.chkPrivateLeistungsphase.Name = "chkPrivateLeistungsphase";
				this.chkPrivateLeistungsphase.Size = new System.Drawing.Size(322, 19);
				this.chkPrivateLeistungsphase.TabIndex = 23;
				this.chkPrivateLeistungsphase.Text = "chkPrivateLeistungsphase";
				// 
				// chkPrivateAnsparphase
				// 
				this.chkPrivateAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkPrivateAnsparphase.Location = new System.Drawing.Point(15, 188);
				this.chkPrivateAnsparphase.Name = "chkPrivateAnsparphase";
				this.chkPrivateAnsparphase.Size = new System.Drawing.Size(322, 19);
				this.chkPrivateAnsparphase.TabIndex = 22;
				this.chkPrivateAnsparphase.Text = "chkPrivateAnsparphase";
				// 
				// chkBasisrenteLeistungsphase
				// 
				this.chkBasisrenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBasisrenteLeistungsphase.Location = new System.Drawing.Point(15, 27);
				this.chkBasisrenteLeistungsphase.Name = "chkBasisrenteLeistungsphase";
				this.chkBasisrenteLeistungsphase.Size = new System.Drawing.Size(322, 19);
				this.chkBasisrenteLeistungsphase.TabIndex = 17;
				this.chkBasisrenteLeistungsphase.Text = "chkBasisrenteLeistungsphase";
				// 
				// chkBasisrenteAnsparphase
				// 
				this.chkBasisrenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBasisrenteAnsparphase.Location = new System.Drawing.Point(15, 4);
				this.chkBasisrenteAnsparphase.Name = "chkBasisrenteAnsparphase";
				this.chkBasisrenteAnsparphase.Size = new System.Drawing.Size(322, 19);
				this.chkBasisrenteAnsparphase.TabIndex = 16;
				this.chkBasisrenteAnsparphase.Text = "chkBasisrenteAnsparphase";
				// 
				// flowLayoutPanel2
				// 
				// 
				// flowLayoutPanel2.ClientArea
				// 
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteAnsparphase);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteLeistungsphase);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_DVPKPF);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_DVPKPF);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_UKDZ);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_UKDZ);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterAnsparphase);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterLeistungsphase);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateAnsparphase);
				this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateLeistungsphase);
				this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
				this.flowLayoutPanel2.Location = new System.Drawing.Point(3, 16);
				this.flowLayoutPanel2.Name = "flowLayoutPanel2";
				this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(3, 20, 0, 0);
				this.flowLayoutPanel2.Size = new System.Drawing.Size(350, 368);
				this.flowLayoutPanel2.TabIndex = 1;
				// 
				// chkBAVAnsparphase_UKDZ
				// 
				this.chkBAVAnsparphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBAVAnsparphase_UKDZ.Location = new System.Drawing.Point(15, 96);
				this.chkBAVAnsparphase_UKDZ.Name = "chkBAVAnsparphase_UKDZ";
				this.chkBAVAnsparphase_UKDZ.Size = new System.Drawing.Size(322, 19);
				this.chkBAVAnsparphase_UKDZ.TabIndex = 24;
				this.chkBAVAnsparphase_UKDZ.Text = "chkBAVAnsparphase II";
				// 
				// chkBAVLeistungsphase_UKDZ
				// 
				this.chkBAVLeistungsphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
				this.chkBAVLeistungsphase_UKDZ.Location = new System.Drawing.Point(15, 119);
				this.chkBAVLeistungsphase_UKDZ.Name = "chkBAVLeistungsphase_UKDZ";
				this.chkBAVLeistungsphase_UKDZ.Size = new System.Drawing.Size(322, 19);
				this.chkBAVLeistungsphase_UKDZ.TabIndex = 25;
				this.chkBAVLeistungsphase_UKDZ.Text = "chkBAVLeistungsphase II";
				// 
				// ultraFlowLayoutManager1
				// 
				this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
				this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
				this.ultraFlowLayoutManager1.Margins.Left = 10;
				this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
				this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Center;
				this.ultraFlowLayoutManager1.VerticalGap = 4;
				// 
				// AuswertungTabellen
				// 
				this.Name = "AuswertungTabellen";
				this.Size = new System.Drawing.Size(726, 514);
				((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
				this.grpDruckoptionen.ResumeLayout(false);
				this.grpDruckoptionen.PerformLayout();
				((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
				this.grpAnalysenVorsorgeprodukte.ResumeLayout(false);
				((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).EndInit();
				this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
				this.flowLayoutPanel2.ResumeLayout(false);
				((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).EndInit();
				((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
				this.ResumeLayout(false);
		  }
	 }
}
