namespace Common_UI.ApplicationFrames
{
    partial class PersonenSachVersicherungen
    {
      /// <summary>
      /// Required designer variable.
      /// </summary>
      private System.ComponentModel.IContainer components = null;

      #region Windows Form Designer generated code
      private CustomControls.PersonenSachVersAuswahl ctrlPersonenVersicherungen;
      private CustomControls.PersonenSachVersAuswahl ctrlSachVersicherungen;
      protected ButtonControls.PrintButton btnDrucken;
      private Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlPersonenSachVersicherungen;
      private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
      private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabPagePersonenVers;
      private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabPageSachVers;

      /// <summary>
      /// Required method for Designer support - do not modify
      /// the contents of this method with the code editor.
      /// </summary>
      private void InitializeComponent()
      {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabPagePersonenVers = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlPersonenVersicherungen = new Common_UI.CustomControls.PersonenSachVersAuswahl();
            this.utabPageSachVers = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ctrlSachVersicherungen = new Common_UI.CustomControls.PersonenSachVersAuswahl();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.utabCtrlPersonenSachVersicherungen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.utabPagePersonenVers.SuspendLayout();
            this.utabPageSachVers.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlPersonenSachVersicherungen)).BeginInit();
            this.utabCtrlPersonenSachVersicherungen.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(850, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(177, 13);
            this.lblTitel.Text = "Personen- und Sachversicherungen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(497, 528);
            this.btnAbbrechen.Size = new System.Drawing.Size(103, 24);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(388, 528);
            this.btnOk.Size = new System.Drawing.Size(103, 24);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // utabPagePersonenVers
            // 
            this.utabPagePersonenVers.Controls.Add(this.ctrlPersonenVersicherungen);
            this.utabPagePersonenVers.Location = new System.Drawing.Point(2, 24);
            this.utabPagePersonenVers.Name = "utabPagePersonenVers";
            this.utabPagePersonenVers.Size = new System.Drawing.Size(821, 439);
            // 
            // ctrlPersonenVersicherungen
            // 
            this.ctrlPersonenVersicherungen.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlPersonenVersicherungen.Location = new System.Drawing.Point(0, 0);
            this.ctrlPersonenVersicherungen.Name = "ctrlPersonenVersicherungen";
            this.ctrlPersonenVersicherungen.Size = new System.Drawing.Size(821, 439);
            this.ctrlPersonenVersicherungen.TabIndex = 0;
            this.ctrlPersonenVersicherungen.setVersicherungen(((EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung>)(null)));
            // 
            // utabPageSachVers
            // 
            this.utabPageSachVers.Controls.Add(this.ctrlSachVersicherungen);
            this.utabPageSachVers.Location = new System.Drawing.Point(-10000, -10000);
            this.utabPageSachVers.Name = "utabPageSachVers";
            this.utabPageSachVers.Size = new System.Drawing.Size(821, 439);
            // 
            // ctrlSachVersicherungen
            // 
            this.ctrlSachVersicherungen.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlSachVersicherungen.Location = new System.Drawing.Point(0, 0);
            this.ctrlSachVersicherungen.Name = "ctrlSachVersicherungen";
            this.ctrlSachVersicherungen.Size = new System.Drawing.Size(821, 439);
            this.ctrlSachVersicherungen.TabIndex = 0;
            this.ctrlSachVersicherungen.setVersicherungen(((EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung>)(null)));
            // 
            // btnDrucken
            // 
            this.btnDrucken.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDrucken.ForeColor = System.Drawing.Color.Black;
            this.btnDrucken.Location = new System.Drawing.Point(279, 528);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(103, 24);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // utabCtrlPersonenSachVersicherungen
            // 
            this.utabCtrlPersonenSachVersicherungen.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlPersonenSachVersicherungen.Controls.Add(this.utabPagePersonenVers);
            this.utabCtrlPersonenSachVersicherungen.Controls.Add(this.utabPageSachVers);
            this.utabCtrlPersonenSachVersicherungen.Location = new System.Drawing.Point(12, 49);
            this.utabCtrlPersonenSachVersicherungen.Name = "utabCtrlPersonenSachVersicherungen";
            this.utabCtrlPersonenSachVersicherungen.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCtrlPersonenSachVersicherungen.Size = new System.Drawing.Size(825, 465);
            this.utabCtrlPersonenSachVersicherungen.TabIndex = 42;
            ultraTab1.Key = "utabPagePersonenVers";
            ultraTab1.TabPage = this.utabPagePersonenVers;
            ultraTab1.Text = "Personenversicherungen";
            ultraTab2.Key = "utabPageSachVers";
            ultraTab2.TabPage = this.utabPageSachVers;
            ultraTab2.Text = "Sachversicherungen";
            this.utabCtrlPersonenSachVersicherungen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(821, 439);
            // 
            // PersonenSachVersicherungen
            // 
            this.ClientSize = new System.Drawing.Size(850, 562);
            this.Controls.Add(this.utabCtrlPersonenSachVersicherungen);
            this.Controls.Add(this.btnDrucken);
            this.Name = "PersonenSachVersicherungen";
            this.Text = "Personen- und Sachversicherungen";
            this.Titel = "Personen- und Sachversicherungen";
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.Controls.SetChildIndex(this.utabCtrlPersonenSachVersicherungen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.utabPagePersonenVers.ResumeLayout(false);
            this.utabPageSachVers.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlPersonenSachVersicherungen)).EndInit();
            this.utabCtrlPersonenSachVersicherungen.ResumeLayout(false);
            this.ResumeLayout(false);

        }

      #endregion
    }
}
