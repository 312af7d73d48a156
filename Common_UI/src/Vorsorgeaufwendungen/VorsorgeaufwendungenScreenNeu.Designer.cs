namespace Common_UI.Vorsorgeaufwendungen
{
    partial class VorsorgeaufwendungenScreenNeu
    {
        #region Windows Form Designer generated code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.cbBetrachtungsjahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblBetrachtungsjahr = new Infragistics.Win.Misc.UltraLabel();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.anzusetzendeVorsorgeaufwendungen = new Common_UI.Vorsorgeaufwendungen.CustomControls.AnzusetzendeVorsorgeaufwendungen_BEG();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(544, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(152, 14);
            this.lblTitel.Text = "Altersvorsorgeaufwendungen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(282, 302);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(188, 302);
            this.btnOk.Size = new System.Drawing.Size(109, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // cbBetrachtungsjahr
            // 
            this.cbBetrachtungsjahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBetrachtungsjahr.Location = new System.Drawing.Point(178, 46);
            this.cbBetrachtungsjahr.Name = "cbBetrachtungsjahr";
            this.cbBetrachtungsjahr.Size = new System.Drawing.Size(77, 21);
            this.cbBetrachtungsjahr.TabIndex = 32;
            this.cbBetrachtungsjahr.ValueChanged += new System.EventHandler(this.cbBetrachtungsjahr_SelectedIndexChanged);
            // 
            // lblBetrachtungsjahr
            // 
            this.lblBetrachtungsjahr.Location = new System.Drawing.Point(17, 48);
            this.lblBetrachtungsjahr.Name = "lblBetrachtungsjahr";
            this.lblBetrachtungsjahr.Size = new System.Drawing.Size(143, 23);
            this.lblBetrachtungsjahr.TabIndex = 34;
            this.lblBetrachtungsjahr.Text = "Betrachtungsjahr";
            // 
            // btnDrucken
            // 
            appearance1.BackColor = System.Drawing.Color.Violet;
            appearance1.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Appearance = appearance1;
            this.btnDrucken.BackColorInternal = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(423, 302);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(109, 25);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // anzusetzendeVorsorgeaufwendungen
            // 
            this.anzusetzendeVorsorgeaufwendungen.Location = new System.Drawing.Point(9, 76);
            this.anzusetzendeVorsorgeaufwendungen.Margin = new System.Windows.Forms.Padding(0);
            this.anzusetzendeVorsorgeaufwendungen.Name = "anzusetzendeVorsorgeaufwendungen";
            this.anzusetzendeVorsorgeaufwendungen.Size = new System.Drawing.Size(527, 211);
            this.anzusetzendeVorsorgeaufwendungen.Style = null;
            this.anzusetzendeVorsorgeaufwendungen.TabIndex = 46;
            this.anzusetzendeVorsorgeaufwendungen.Tag = "transparent";
            // 
            // VorsorgeaufwendungenScreenNeu
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(544, 337);
            this.Controls.Add(this.anzusetzendeVorsorgeaufwendungen);
            this.Controls.Add(this.btnDrucken);
            this.Controls.Add(this.lblBetrachtungsjahr);
            this.Controls.Add(this.cbBetrachtungsjahr);
            this.Name = "VorsorgeaufwendungenScreenNeu";
            this.Text = "Altersvorsorgeaufwendungen";
            this.Titel = "Altersvorsorgeaufwendungen";
            this.Controls.SetChildIndex(this.cbBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.lblBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.Controls.SetChildIndex(this.anzusetzendeVorsorgeaufwendungen, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        public Common_UI.ButtonControls.PrintButton btnDrucken;
        public Infragistics.Win.Misc.UltraLabel lblBetrachtungsjahr;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbBetrachtungsjahr;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.AnzusetzendeVorsorgeaufwendungen_BEG anzusetzendeVorsorgeaufwendungen;
    }
}
