namespace Tool_UI.VALNENO.ApplicationControls
{
    partial class Umsetzung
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

        private void InitializeComponent()
        {
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAuswahl = new Infragistics.Win.Misc.UltraButton();
            this.rdbAuswahlMitarbeiter = new System.Windows.Forms.RadioButton();
            this.rdbAlleMitarbeiter = new System.Windows.Forms.RadioButton();
            this.lblBAVWeg = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbMitarbeitergruppe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnErstellteAnalysen = new Infragistics.Win.Misc.UltraButton();
            this.chkProtokollAngebot = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.btnAnalyseAngebot = new Infragistics.Win.Misc.UltraButton();
            this.chkExcelAngebot = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkAnalyseAngebot = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.rdbGesamtPDFAngebot = new System.Windows.Forms.RadioButton();
            this.rdbSinglePDFAngebot = new System.Windows.Forms.RadioButton();
            this.groupBox1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btnAuswahl);
            this.groupBox1.Controls.Add(this.rdbAuswahlMitarbeiter);
            this.groupBox1.Controls.Add(this.rdbAlleMitarbeiter);
            this.groupBox1.Controls.Add(this.lblBAVWeg);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.cbMitarbeitergruppe);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(13, 61);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(382, 187);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mitarbeiter - Auswahl";
            // 
            // btnAuswahl
            // 
            this.btnAuswahl.BackColor = System.Drawing.SystemColors.Window;
            this.btnAuswahl.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAuswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAuswahl.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnAuswahl.Location = new System.Drawing.Point(268, 154);
            this.btnAuswahl.Name = "btnAuswahl";
            this.btnAuswahl.Size = new System.Drawing.Size(106, 25);
            this.btnAuswahl.TabIndex = 5;
            this.btnAuswahl.TabStop = false;
            this.btnAuswahl.Tag = "buttonDefault";
            this.btnAuswahl.Text = "Auswahl";
            this.btnAuswahl.Click += new System.EventHandler(this.btnAuswahl_Click);
            // 
            // rdbAuswahlMitarbeiter
            // 
            this.rdbAuswahlMitarbeiter.Location = new System.Drawing.Point(13, 154);
            this.rdbAuswahlMitarbeiter.Name = "rdbAuswahlMitarbeiter";
            this.rdbAuswahlMitarbeiter.Size = new System.Drawing.Size(249, 25);
            this.rdbAuswahlMitarbeiter.TabIndex = 6;
            this.rdbAuswahlMitarbeiter.Text = "Berechnung für ausgewählte Mitarbeiter";
            // 
            // rdbAlleMitarbeiter
            // 
            this.rdbAlleMitarbeiter.Checked = true;
            this.rdbAlleMitarbeiter.Location = new System.Drawing.Point(13, 125);
            this.rdbAlleMitarbeiter.Name = "rdbAlleMitarbeiter";
            this.rdbAlleMitarbeiter.Size = new System.Drawing.Size(354, 22);
            this.rdbAlleMitarbeiter.TabIndex = 4;
            this.rdbAlleMitarbeiter.TabStop = true;
            this.rdbAlleMitarbeiter.Text = "Berechnung für alle Mitarbeiter";
            this.rdbAlleMitarbeiter.CheckedChanged += new System.EventHandler(this.rdbAlleMitarbeiter_CheckedChanged);
            // 
            // lblBAVWeg
            // 
            this.lblBAVWeg.Location = new System.Drawing.Point(178, 97);
            this.lblBAVWeg.Name = "lblBAVWeg";
            this.lblBAVWeg.Size = new System.Drawing.Size(196, 22);
            this.lblBAVWeg.TabIndex = 5;
            this.lblBAVWeg.Text = "kein Durchführungsweg gewählt.";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 97);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(160, 22);
            this.label3.TabIndex = 4;
            this.label3.Text = "Durchführungsweg";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 72);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(160, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Auswahl Mitarbeitergruppe";
            // 
            // cbMitarbeitergruppe
            // 
            this.cbMitarbeitergruppe.DisplayMember = "Value";
            this.cbMitarbeitergruppe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbMitarbeitergruppe.Location = new System.Drawing.Point(178, 72);
            this.cbMitarbeitergruppe.Name = "cbMitarbeitergruppe";
            this.cbMitarbeitergruppe.Size = new System.Drawing.Size(196, 21);
            this.cbMitarbeitergruppe.TabIndex = 3;
            this.cbMitarbeitergruppe.ValueMember = "Key";
            this.cbMitarbeitergruppe.ValueChanged += new System.EventHandler(this.cbMitarbeitergruppe_SelectedValueChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 24);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(357, 44);
            this.label1.TabIndex = 0;
            this.label1.Text = "Hier können Sie festlegen, für welche Mitarbeitergruppe die Analyse- und Angebotsberechnungen durchgeführt werden sollen.";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label4);
            this.groupBox3.Location = new System.Drawing.Point(13, 3);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(769, 52);
            this.groupBox3.TabIndex = 9;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Umsetzung";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(744, 22);
            this.label4.TabIndex = 1;
            this.label4.Text = "Zur Umsetzung der bAV können Sie hier Analysen und Angebote für alle Mitarbeiter erstellen lassen.";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnErstellteAnalysen);
            this.groupBox2.Controls.Add(this.chkProtokollAngebot);
            this.groupBox2.Controls.Add(this.btnAnalyseAngebot);
            this.groupBox2.Controls.Add(this.chkExcelAngebot);
            this.groupBox2.Controls.Add(this.chkAnalyseAngebot);
            this.groupBox2.Controls.Add(this.rdbGesamtPDFAngebot);
            this.groupBox2.Controls.Add(this.rdbSinglePDFAngebot);
            this.groupBox2.Location = new System.Drawing.Point(400, 61);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(382, 187);
            this.groupBox2.TabIndex = 10;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Dokumente Analyse";
            // 
            // btnErstellteAnalysen
            // 
            this.btnErstellteAnalysen.BackColor = System.Drawing.SystemColors.Window;
            this.btnErstellteAnalysen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnErstellteAnalysen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnErstellteAnalysen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnErstellteAnalysen.Location = new System.Drawing.Point(188, 154);
            this.btnErstellteAnalysen.Name = "btnErstellteAnalysen";
            this.btnErstellteAnalysen.Size = new System.Drawing.Size(164, 25);
            this.btnErstellteAnalysen.TabIndex = 13;
            this.btnErstellteAnalysen.TabStop = false;
            this.btnErstellteAnalysen.Tag = "buttonDefault";
            this.btnErstellteAnalysen.Text = "erstellte Analysen";
            this.btnErstellteAnalysen.Visible = false;
            this.btnErstellteAnalysen.Click += new System.EventHandler(this.btnErstellteAnalysen_Click);
            // 
            // chkProtokollAngebot
            // 
            this.chkProtokollAngebot.Location = new System.Drawing.Point(18, 125);
            this.chkProtokollAngebot.Name = "chkProtokollAngebot";
            this.chkProtokollAngebot.Size = new System.Drawing.Size(354, 22);
            this.chkProtokollAngebot.TabIndex = 12;
            this.chkProtokollAngebot.Text = "Protokoll erstellen";
            // 
            // btnAnalyseAngebot
            // 
            this.btnAnalyseAngebot.BackColor = System.Drawing.SystemColors.Window;
            this.btnAnalyseAngebot.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAnalyseAngebot.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAnalyseAngebot.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnAnalyseAngebot.Location = new System.Drawing.Point(18, 154);
            this.btnAnalyseAngebot.Name = "btnAnalyseAngebot";
            this.btnAnalyseAngebot.Size = new System.Drawing.Size(164, 25);
            this.btnAnalyseAngebot.TabIndex = 11;
            this.btnAnalyseAngebot.TabStop = false;
            this.btnAnalyseAngebot.Tag = "buttonDefault";
            this.btnAnalyseAngebot.Text = "Analysen erstellen";
            this.btnAnalyseAngebot.Click += new System.EventHandler(this.btnAnalyseAngebot_Click);
            // 
            // chkExcelAngebot
            // 
            this.chkExcelAngebot.Location = new System.Drawing.Point(18, 97);
            this.chkExcelAngebot.Name = "chkExcelAngebot";
            this.chkExcelAngebot.Size = new System.Drawing.Size(354, 22);
            this.chkExcelAngebot.TabIndex = 9;
            this.chkExcelAngebot.Text = "Übersicht aller Mitarbeiter in Excel";
            this.chkExcelAngebot.CheckedChanged += new System.EventHandler(this.chkExcelAngebot_CheckedChanged);
            // 
            // chkAnalyseAngebot
            // 
            this.chkAnalyseAngebot.Checked = true;
            this.chkAnalyseAngebot.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkAnalyseAngebot.Location = new System.Drawing.Point(18, 19);
            this.chkAnalyseAngebot.Name = "chkAnalyseAngebot";
            this.chkAnalyseAngebot.Size = new System.Drawing.Size(354, 22);
            this.chkAnalyseAngebot.TabIndex = 2;
            this.chkAnalyseAngebot.Text = "Analyseberechnung für Mitarbeiter";
            this.chkAnalyseAngebot.CheckedChanged += new System.EventHandler(this.chkAnalyseAngebot_CheckedChanged);
            // 
            // rdbGesamtPDFAngebot
            // 
            this.rdbGesamtPDFAngebot.Checked = true;
            this.rdbGesamtPDFAngebot.Location = new System.Drawing.Point(35, 71);
            this.rdbGesamtPDFAngebot.Name = "rdbGesamtPDFAngebot";
            this.rdbGesamtPDFAngebot.Size = new System.Drawing.Size(257, 22);
            this.rdbGesamtPDFAngebot.TabIndex = 8;
            this.rdbGesamtPDFAngebot.TabStop = true;
            this.rdbGesamtPDFAngebot.Text = "ein Gesamt-PDF für alle Mitarbeiter";
            // 
            // rdbSinglePDFAngebot
            // 
            this.rdbSinglePDFAngebot.Location = new System.Drawing.Point(35, 45);
            this.rdbSinglePDFAngebot.Name = "rdbSinglePDFAngebot";
            this.rdbSinglePDFAngebot.Size = new System.Drawing.Size(257, 22);
            this.rdbSinglePDFAngebot.TabIndex = 7;
            this.rdbSinglePDFAngebot.Text = "einzelne PDFs für jeden Mitarbeiter";
            // 
            // Umsetzung
            // 
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox1);
            this.Name = "Umsetzung";
            this.Size = new System.Drawing.Size(815, 611);
            this.groupBox1.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        protected Infragistics.Win.Misc.UltraLabel lblBAVWeg;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbMitarbeitergruppe;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected Infragistics.Win.Misc.UltraButton btnAuswahl;
        protected System.Windows.Forms.RadioButton rdbAuswahlMitarbeiter;
        protected System.Windows.Forms.RadioButton rdbAlleMitarbeiter;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        public Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProtokollAngebot;
        protected Infragistics.Win.Misc.UltraButton btnAnalyseAngebot;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkExcelAngebot;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnalyseAngebot;
        private System.Windows.Forms.RadioButton rdbGesamtPDFAngebot;
        protected System.Windows.Forms.RadioButton rdbSinglePDFAngebot;
        protected Infragistics.Win.Misc.UltraButton btnErstellteAnalysen;
    }
}
