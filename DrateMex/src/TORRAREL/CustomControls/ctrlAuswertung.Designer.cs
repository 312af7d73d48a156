namespace DrateMex.TORRAREL.CustomControls
{
    partial class ctrlAuswertung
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
            this.chkAll = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPolicenEmpfangsbescheinigung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkDatenanreicherungsformular = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPostzustellungsvollmacht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAuszahlungsanweisungen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkThemenuebersicht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVertragsauskunft = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkIdentitaetspruefung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAuskunftsvollmacht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAuszahlungsbescheid = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.btnDrucken = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // chkAll
            // 
            this.chkAll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAll.ForeColor = System.Drawing.Color.Black;
            this.chkAll.Location = new System.Drawing.Point(88, 0);
            this.chkAll.Name = "chkAll";
            this.chkAll.Size = new System.Drawing.Size(17, 22);
            this.chkAll.TabIndex = 1;
            this.chkAll.CheckedChanged += new System.EventHandler(this.chkAll_CheckedChanged);
            // 
            // chkPolicenEmpfangsbescheinigung
            // 
            this.chkPolicenEmpfangsbescheinigung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPolicenEmpfangsbescheinigung.ForeColor = System.Drawing.Color.Black;
            this.chkPolicenEmpfangsbescheinigung.Location = new System.Drawing.Point(88, 144);
            this.chkPolicenEmpfangsbescheinigung.Name = "chkPolicenEmpfangsbescheinigung";
            this.chkPolicenEmpfangsbescheinigung.Size = new System.Drawing.Size(17, 22);
            this.chkPolicenEmpfangsbescheinigung.TabIndex = 6;
            this.chkPolicenEmpfangsbescheinigung.CheckedChanged += new System.EventHandler(this.chkPolicenEmpfangsbescheinigung_CheckedChanged);
            // 
            // chkDatenanreicherungsformular
            // 
            this.chkDatenanreicherungsformular.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkDatenanreicherungsformular.ForeColor = System.Drawing.Color.Black;
            this.chkDatenanreicherungsformular.Location = new System.Drawing.Point(88, 247);
            this.chkDatenanreicherungsformular.Name = "chkDatenanreicherungsformular";
            this.chkDatenanreicherungsformular.Size = new System.Drawing.Size(17, 22);
            this.chkDatenanreicherungsformular.TabIndex = 10;
            this.chkDatenanreicherungsformular.CheckedChanged += new System.EventHandler(this.chkDatenanreicherungsformular_CheckedChanged);
            // 
            // chkPostzustellungsvollmacht
            // 
            this.chkPostzustellungsvollmacht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPostzustellungsvollmacht.ForeColor = System.Drawing.Color.Black;
            this.chkPostzustellungsvollmacht.Location = new System.Drawing.Point(88, 221);
            this.chkPostzustellungsvollmacht.Name = "chkPostzustellungsvollmacht";
            this.chkPostzustellungsvollmacht.Size = new System.Drawing.Size(17, 22);
            this.chkPostzustellungsvollmacht.TabIndex = 9;
            this.chkPostzustellungsvollmacht.CheckedChanged += new System.EventHandler(this.chkPostzustellungsvollmacht_CheckedChanged);
            // 
            // chkAuszahlungsanweisungen
            // 
            this.chkAuszahlungsanweisungen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAuszahlungsanweisungen.ForeColor = System.Drawing.Color.Black;
            this.chkAuszahlungsanweisungen.Location = new System.Drawing.Point(88, 195);
            this.chkAuszahlungsanweisungen.Name = "chkAuszahlungsanweisungen";
            this.chkAuszahlungsanweisungen.Size = new System.Drawing.Size(17, 22);
            this.chkAuszahlungsanweisungen.TabIndex = 8;
            this.chkAuszahlungsanweisungen.CheckedChanged += new System.EventHandler(this.chkAuszahlungsanweisungen_CheckedChanged);
            // 
            // chkThemenuebersicht
            // 
            this.chkThemenuebersicht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkThemenuebersicht.ForeColor = System.Drawing.Color.Black;
            this.chkThemenuebersicht.Location = new System.Drawing.Point(88, 169);
            this.chkThemenuebersicht.Name = "chkThemenuebersicht";
            this.chkThemenuebersicht.Size = new System.Drawing.Size(17, 22);
            this.chkThemenuebersicht.TabIndex = 7;
            this.chkThemenuebersicht.CheckedChanged += new System.EventHandler(this.chkThemenuebersicht_CheckedChanged);
            // 
            // chkVertragsauskunft
            // 
            this.chkVertragsauskunft.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVertragsauskunft.ForeColor = System.Drawing.Color.Black;
            this.chkVertragsauskunft.Location = new System.Drawing.Point(88, 40);
            this.chkVertragsauskunft.Name = "chkVertragsauskunft";
            this.chkVertragsauskunft.Size = new System.Drawing.Size(17, 22);
            this.chkVertragsauskunft.TabIndex = 2;
            this.chkVertragsauskunft.CheckedChanged += new System.EventHandler(this.chkVertragsauskunft_CheckedChanged);
            // 
            // chkIdentitaetspruefung
            // 
            this.chkIdentitaetspruefung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkIdentitaetspruefung.ForeColor = System.Drawing.Color.Black;
            this.chkIdentitaetspruefung.Location = new System.Drawing.Point(88, 92);
            this.chkIdentitaetspruefung.Name = "chkIdentitaetspruefung";
            this.chkIdentitaetspruefung.Size = new System.Drawing.Size(17, 22);
            this.chkIdentitaetspruefung.TabIndex = 4;
            this.chkIdentitaetspruefung.CheckedChanged += new System.EventHandler(this.chkIdentitaetspruefung_CheckedChanged);
            // 
            // chkAuskunftsvollmacht
            // 
            this.chkAuskunftsvollmacht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAuskunftsvollmacht.ForeColor = System.Drawing.Color.Black;
            this.chkAuskunftsvollmacht.Location = new System.Drawing.Point(88, 66);
            this.chkAuskunftsvollmacht.Name = "chkAuskunftsvollmacht";
            this.chkAuskunftsvollmacht.Size = new System.Drawing.Size(17, 22);
            this.chkAuskunftsvollmacht.TabIndex = 3;
            this.chkAuskunftsvollmacht.CheckedChanged += new System.EventHandler(this.chkAuskunftsvollmacht_CheckedChanged);
            // 
            // chkAuszahlungsbescheid
            // 
            this.chkAuszahlungsbescheid.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAuszahlungsbescheid.ForeColor = System.Drawing.Color.Black;
            this.chkAuszahlungsbescheid.Location = new System.Drawing.Point(88, 118);
            this.chkAuszahlungsbescheid.Name = "chkAuszahlungsbescheid";
            this.chkAuszahlungsbescheid.Size = new System.Drawing.Size(17, 22);
            this.chkAuszahlungsbescheid.TabIndex = 5;
            this.chkAuszahlungsbescheid.CheckedChanged += new System.EventHandler(this.chkAuszahlungsbescheid_CheckedChanged);
            // 
            // btnDrucken
            // 
            this.btnDrucken.BackColor = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDrucken.Location = new System.Drawing.Point(15, 279);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(161, 27);
            this.btnDrucken.TabIndex = 81;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "buttonDefault";
            this.btnDrucken.Text = "Angebot erstellen";
            this.btnDrucken.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.btnDrucken.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            this.btnDrucken.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right;
            this.btnDrucken.Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // ctrlAuswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.btnDrucken);
            this.Controls.Add(this.chkAll);
            this.Controls.Add(this.chkPolicenEmpfangsbescheinigung);
            this.Controls.Add(this.chkDatenanreicherungsformular);
            this.Controls.Add(this.chkPostzustellungsvollmacht);
            this.Controls.Add(this.chkAuszahlungsanweisungen);
            this.Controls.Add(this.chkThemenuebersicht);
            this.Controls.Add(this.chkVertragsauskunft);
            this.Controls.Add(this.chkIdentitaetspruefung);
            this.Controls.Add(this.chkAuskunftsvollmacht);
            this.Controls.Add(this.chkAuszahlungsbescheid);
            this.Name = "ctrlAuswertung";
            this.Size = new System.Drawing.Size(197, 334);
            this.ResumeLayout(false);

        }

        #endregion
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAll;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPolicenEmpfangsbescheinigung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkDatenanreicherungsformular;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPostzustellungsvollmacht;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAuszahlungsanweisungen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkThemenuebersicht;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVertragsauskunft;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkIdentitaetspruefung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAuskunftsvollmacht;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAuszahlungsbescheid;
        private Infragistics.Win.Misc.UltraButton btnDrucken;
    }
}
