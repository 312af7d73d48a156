namespace Common_UI.ApplicationFrames.Rechentools
{
    partial class CostAverageBenzin
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.lblAusgabenFahrer1 = new Infragistics.Win.Misc.UltraLabel();
            this.neAusgabenFahrer1 = new Common_UI.Components.Input.CurrencyInput();
            this.lblLiterFahrer2 = new Infragistics.Win.Misc.UltraLabel();
            this.neLiterFahrer2 = new Common_UI.Components.Input.IntegerInput();
            this.gridAusgaben = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.lblFahrer1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblSummeFahrer1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblDurchschnittFahrer1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFahrer2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblSummeFahrer2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblDurchschnittFahrer2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblDurchschnitt = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(680, 32);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(291, 468);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(400, 468);
            this.btnAbbrechen.Visible = false;
            // 
            // lblAusgabenFahrer1
            // 
            this.lblAusgabenFahrer1.Location = new System.Drawing.Point(12, 44);
            this.lblAusgabenFahrer1.Name = "lblAusgabenFahrer1";
            this.lblAusgabenFahrer1.Size = new System.Drawing.Size(260, 20);
            this.lblAusgabenFahrer1.Text = "Fahrer 1 tankt jeden Monat für";
            // 
            // neAusgabenFahrer1
            // 
            this.neAusgabenFahrer1.Location = new System.Drawing.Point(280, 42);
            this.neAusgabenFahrer1.Name = "neAusgabenFahrer1";
            this.neAusgabenFahrer1.Size = new System.Drawing.Size(110, 22);
            this.neAusgabenFahrer1.TabIndex = 1;
            this.neAusgabenFahrer1.Validated += new System.EventHandler(this.eingabe_Validated);
            // 
            // lblLiterFahrer2
            // 
            this.lblLiterFahrer2.Location = new System.Drawing.Point(12, 72);
            this.lblLiterFahrer2.Name = "lblLiterFahrer2";
            this.lblLiterFahrer2.Size = new System.Drawing.Size(260, 20);
            this.lblLiterFahrer2.Text = "Fahrer 2 tankt jeden Monat (Liter)";
            // 
            // neLiterFahrer2
            // 
            this.neLiterFahrer2.Location = new System.Drawing.Point(280, 70);
            this.neLiterFahrer2.Name = "neLiterFahrer2";
            this.neLiterFahrer2.Size = new System.Drawing.Size(110, 22);
            this.neLiterFahrer2.TabIndex = 2;
            this.neLiterFahrer2.Validated += new System.EventHandler(this.eingabe_Validated);
            // 
            // gridAusgaben
            // 
            this.gridAusgaben.Location = new System.Drawing.Point(12, 102);
            this.gridAusgaben.Name = "gridAusgaben";
            this.gridAusgaben.Size = new System.Drawing.Size(656, 290);
            this.gridAusgaben.TabIndex = 3;
            this.gridAusgaben.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.gridAusgaben_AfterCellUpdate);
            // 
            // lblDurchschnitt
            // 
            this.lblDurchschnitt.Location = new System.Drawing.Point(430, 400);
            this.lblDurchschnitt.Name = "lblDurchschnitt";
            this.lblDurchschnitt.Size = new System.Drawing.Size(238, 20);
            this.lblDurchschnitt.Text = "Durchschnittspreis pro Liter";
            // 
            // lblFahrer1
            // 
            this.lblFahrer1.Location = new System.Drawing.Point(12, 422);
            this.lblFahrer1.Name = "lblFahrer1";
            this.lblFahrer1.Size = new System.Drawing.Size(100, 20);
            this.lblFahrer1.Text = "Fahrer 1:";
            // 
            // lblSummeFahrer1
            // 
            this.lblSummeFahrer1.Location = new System.Drawing.Point(120, 422);
            this.lblSummeFahrer1.Name = "lblSummeFahrer1";
            this.lblSummeFahrer1.Size = new System.Drawing.Size(300, 20);
            // 
            // lblDurchschnittFahrer1
            // 
            this.lblDurchschnittFahrer1.Location = new System.Drawing.Point(430, 422);
            this.lblDurchschnittFahrer1.Name = "lblDurchschnittFahrer1";
            this.lblDurchschnittFahrer1.Size = new System.Drawing.Size(120, 20);
            // 
            // lblFahrer2
            // 
            this.lblFahrer2.Location = new System.Drawing.Point(12, 444);
            this.lblFahrer2.Name = "lblFahrer2";
            this.lblFahrer2.Size = new System.Drawing.Size(100, 20);
            this.lblFahrer2.Text = "Fahrer 2:";
            // 
            // lblSummeFahrer2
            // 
            this.lblSummeFahrer2.Location = new System.Drawing.Point(120, 444);
            this.lblSummeFahrer2.Name = "lblSummeFahrer2";
            this.lblSummeFahrer2.Size = new System.Drawing.Size(300, 20);
            // 
            // lblDurchschnittFahrer2
            // 
            this.lblDurchschnittFahrer2.Location = new System.Drawing.Point(430, 444);
            this.lblDurchschnittFahrer2.Name = "lblDurchschnittFahrer2";
            this.lblDurchschnittFahrer2.Size = new System.Drawing.Size(120, 20);
            // 
            // CostAverageBenzin
            // 
            this.ClientSize = new System.Drawing.Size(680, 500);
            this.Controls.Add(this.lblAusgabenFahrer1);
            this.Controls.Add(this.neAusgabenFahrer1);
            this.Controls.Add(this.lblLiterFahrer2);
            this.Controls.Add(this.neLiterFahrer2);
            this.Controls.Add(this.gridAusgaben);
            this.Controls.Add(this.lblDurchschnitt);
            this.Controls.Add(this.lblFahrer1);
            this.Controls.Add(this.lblSummeFahrer1);
            this.Controls.Add(this.lblDurchschnittFahrer1);
            this.Controls.Add(this.lblFahrer2);
            this.Controls.Add(this.lblSummeFahrer2);
            this.Controls.Add(this.lblDurchschnittFahrer2);
            this.Name = "CostAverageBenzin";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Cost-Average Effekt: Benzinformel";
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblAusgabenFahrer1;
        private Common_UI.Components.Input.CurrencyInput neAusgabenFahrer1;
        private Infragistics.Win.Misc.UltraLabel lblLiterFahrer2;
        private Common_UI.Components.Input.IntegerInput neLiterFahrer2;
        private Infragistics.Win.UltraWinGrid.UltraGrid gridAusgaben;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnitt;
        private Infragistics.Win.Misc.UltraLabel lblFahrer1;
        private Infragistics.Win.Misc.UltraLabel lblSummeFahrer1;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittFahrer1;
        private Infragistics.Win.Misc.UltraLabel lblFahrer2;
        private Infragistics.Win.Misc.UltraLabel lblSummeFahrer2;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittFahrer2;
    }
}
