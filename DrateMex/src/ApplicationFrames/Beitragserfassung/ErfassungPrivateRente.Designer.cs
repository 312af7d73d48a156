namespace DrateMex.ApplicationFrames.Beitragserfassung
{
    partial class ErfassungPrivateRente
    {
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.pnlProduktvariante = new Infragistics.Win.Misc.UltraPanel();
            this.cbProduktVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlRentengarantiezeit = new Infragistics.Win.Misc.UltraPanel();
            this.lblRentengarantiezeitJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentengarantiezeit = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentengarantiezeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.pnlVersicherungsbeginn = new Infragistics.Win.Misc.UltraPanel();
            this.lblVersicherungsbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRentenbeginnalter = new Infragistics.Win.Misc.UltraPanel();
            this.lblRentenbeginnalter = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoBeitragsvariante = new Common_UI.ButtonControls.InfoButton();
            this.cbBeitragsvariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.privateRenteGNP1 = new DrateMex.CustomControls.Beitragserfassung.PrivateRenteGNP();
            this.privateRenteXRP1 = new DrateMex.CustomControls.Beitragserfassung.PrivateRenteXRP();
            this.privateRenteOBVARA1 = new DrateMex.CustomControls.Beitragserfassung.PrivateRenteOBVARA();
            this.privateRenteFKP1 = new DrateMex.CustomControls.Beitragserfassung.PrivateRenteFKP();
            this.pnlHeader.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.pnlRentengarantiezeit.SuspendLayout();
            this.pnlVersicherungsbeginn.SuspendLayout();
            this.pnlRentenbeginnalter.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(597, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(72, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Private Rente";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(314, 604);
            this.btnAbbrechen.TabIndex = 11;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(188, 604);
            this.btnOk.TabIndex = 10;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(281, 23);
            this.lblProduktvariante.TabIndex = 7;
            this.lblProduktvariante.Text = "Produkt";
            // 
            // pnlProduktvariante
            // 
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbProduktVariante);
            this.pnlProduktvariante.Location = new System.Drawing.Point(5, 20);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new System.Drawing.Size(563, 23);
            this.pnlProduktvariante.TabIndex = 6;
            // 
            // cbProduktVariante
            // 
            this.cbProduktVariante.DisplayMember = "Value";
            this.cbProduktVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktVariante.Location = new System.Drawing.Point(344, 0);
            this.cbProduktVariante.Name = "cbProduktVariante";
            this.cbProduktVariante.Size = new System.Drawing.Size(207, 21);
            this.cbProduktVariante.TabIndex = 6;
            this.cbProduktVariante.ValueMember = "Key";
            this.cbProduktVariante.ValueChanged += new System.EventHandler(this.cbProduktVariante_SelectedValueChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlRentengarantiezeit);
            this.groupBox1.Controls.Add(this.pnlVersicherungsbeginn);
            this.groupBox1.Controls.Add(this.pnlRentenbeginnalter);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.pnlProduktvariante);
            this.groupBox1.Location = new System.Drawing.Point(11, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(574, 155);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Produktauswahl";
            // 
            // pnlRentengarantiezeit
            // 
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.lblRentengarantiezeitJahre);
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.lblRentengarantiezeit);
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.cbRentengarantiezeit);
            this.pnlRentengarantiezeit.Location = new System.Drawing.Point(5, 124);
            this.pnlRentengarantiezeit.Name = "pnlRentengarantiezeit";
            this.pnlRentengarantiezeit.Size = new System.Drawing.Size(563, 25);
            this.pnlRentengarantiezeit.TabIndex = 10;
            // 
            // lblRentengarantiezeitJahre
            // 
            this.lblRentengarantiezeitJahre.Location = new System.Drawing.Point(397, 2);
            this.lblRentengarantiezeitJahre.Name = "lblRentengarantiezeitJahre";
            this.lblRentengarantiezeitJahre.Size = new System.Drawing.Size(111, 19);
            this.lblRentengarantiezeitJahre.TabIndex = 5;
            this.lblRentengarantiezeitJahre.Text = "Jahre";
            // 
            // lblRentengarantiezeit
            // 
            this.lblRentengarantiezeit.Location = new System.Drawing.Point(3, 1);
            this.lblRentengarantiezeit.Name = "lblRentengarantiezeit";
            this.lblRentengarantiezeit.Size = new System.Drawing.Size(281, 21);
            this.lblRentengarantiezeit.TabIndex = 4;
            this.lblRentengarantiezeit.Text = "Rentengarantiezeit";
            // 
            // cbRentengarantiezeit
            // 
            this.cbRentengarantiezeit.DisplayMember = "Value";
            this.cbRentengarantiezeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentengarantiezeit.Location = new System.Drawing.Point(344, 0);
            this.cbRentengarantiezeit.Name = "cbRentengarantiezeit";
            this.cbRentengarantiezeit.Size = new System.Drawing.Size(47, 21);
            this.cbRentengarantiezeit.TabIndex = 5;
            this.cbRentengarantiezeit.ValueMember = "Key";
            this.cbRentengarantiezeit.ValueChanged += new System.EventHandler(this.cbRentengarantiezeit_SelectedIndexChanged);
            // 
            // pnlVersicherungsbeginn
            // 
            this.pnlVersicherungsbeginn.ClientArea.Controls.Add(this.lblVersicherungsbeginn);
            this.pnlVersicherungsbeginn.ClientArea.Controls.Add(this.label4);
            this.pnlVersicherungsbeginn.Location = new System.Drawing.Point(5, 72);
            this.pnlVersicherungsbeginn.Name = "pnlVersicherungsbeginn";
            this.pnlVersicherungsbeginn.Size = new System.Drawing.Size(563, 23);
            this.pnlVersicherungsbeginn.TabIndex = 9;
            // 
            // lblVersicherungsbeginn
            // 
            this.lblVersicherungsbeginn.Location = new System.Drawing.Point(344, 0);
            this.lblVersicherungsbeginn.Name = "lblVersicherungsbeginn";
            this.lblVersicherungsbeginn.Size = new System.Drawing.Size(172, 22);
            this.lblVersicherungsbeginn.TabIndex = 2;
            this.lblVersicherungsbeginn.Text = "01.01.1900";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(281, 22);
            this.label4.TabIndex = 1;
            this.label4.Text = "Versicherungsbeginn";
            // 
            // pnlRentenbeginnalter
            // 
            this.pnlRentenbeginnalter.ClientArea.Controls.Add(this.lblRentenbeginnalter);
            this.pnlRentenbeginnalter.ClientArea.Controls.Add(this.label1);
            this.pnlRentenbeginnalter.Location = new System.Drawing.Point(5, 98);
            this.pnlRentenbeginnalter.Name = "pnlRentenbeginnalter";
            this.pnlRentenbeginnalter.Size = new System.Drawing.Size(563, 23);
            this.pnlRentenbeginnalter.TabIndex = 8;
            // 
            // lblRentenbeginnalter
            // 
            this.lblRentenbeginnalter.Location = new System.Drawing.Point(344, 0);
            this.lblRentenbeginnalter.Name = "lblRentenbeginnalter";
            this.lblRentenbeginnalter.Size = new System.Drawing.Size(172, 22);
            this.lblRentenbeginnalter.TabIndex = 2;
            this.lblRentenbeginnalter.Text = "{0} Jahre";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(281, 22);
            this.label1.TabIndex = 1;
            this.label1.Text = "Alter bei Rentenbeginn ";
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.infoBeitragsvariante);
            this.panel1.ClientArea.Controls.Add(this.cbBeitragsvariante);
            this.panel1.ClientArea.Controls.Add(this.label2);
            this.panel1.Location = new System.Drawing.Point(5, 46);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(563, 23);
            this.panel1.TabIndex = 7;
            // 
            // infoBeitragsvariante
            // 
            this.infoBeitragsvariante.BackColor = System.Drawing.Color.Red;
            this.infoBeitragsvariante.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvariante.Location = new System.Drawing.Point(315, 0);
            this.infoBeitragsvariante.Name = "infoBeitragsvariante";
            this.infoBeitragsvariante.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragsvariante.TabIndex = 13;
            this.infoBeitragsvariante.TabStop = false;
            this.infoBeitragsvariante.Tag = "infoButton";
            this.infoBeitragsvariante.Click += new System.EventHandler(this.infoBeitragsvariante_Click);
            // 
            // cbBeitragsvariante
            // 
            this.cbBeitragsvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvariante.Location = new System.Drawing.Point(344, 0);
            this.cbBeitragsvariante.Name = "cbBeitragsvariante";
            this.cbBeitragsvariante.Size = new System.Drawing.Size(207, 21);
            this.cbBeitragsvariante.TabIndex = 0;
            this.cbBeitragsvariante.ValueChanged += new System.EventHandler(this.cbBeitragsvariante_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(259, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Beitragsvariante";
            // 
            // privateRenteGNP1
            // 
            this.privateRenteGNP1.Location = new System.Drawing.Point(11, 197);
            this.privateRenteGNP1.Name = "privateRenteGNP1";
            this.privateRenteGNP1.Size = new System.Drawing.Size(577, 328);
            this.privateRenteGNP1.TabIndex = 1;
            // 
            // privateRenteXRP1
            // 
            this.privateRenteXRP1.Location = new System.Drawing.Point(11, 197);
            this.privateRenteXRP1.Name = "privateRenteXRP1";
            this.privateRenteXRP1.Size = new System.Drawing.Size(577, 375);
            this.privateRenteXRP1.TabIndex = 1;
            // 
            // privateRenteOBVARA1
            // 
            this.privateRenteOBVARA1.Location = new System.Drawing.Point(11, 197);
            this.privateRenteOBVARA1.Name = "privateRenteOBVARA1";
            this.privateRenteOBVARA1.Size = new System.Drawing.Size(577, 273);
            this.privateRenteOBVARA1.TabIndex = 1;
            // 
            // privateRenteFKP1
            // 
            this.privateRenteFKP1.Location = new System.Drawing.Point(11, 197);
            this.privateRenteFKP1.Name = "privateRenteFKP1";
            this.privateRenteFKP1.Size = new System.Drawing.Size(577, 251);
            this.privateRenteFKP1.TabIndex = 1;
            // 
            // ErfassungPrivateRente
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(597, 636);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.privateRenteGNP1);
            this.Controls.Add(this.privateRenteXRP1);
            this.Controls.Add(this.privateRenteOBVARA1);
            this.Controls.Add(this.privateRenteFKP1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "ErfassungPrivateRente";
            this.Text = "Erfassung Beitrag";
            this.Titel = "Private Rente";
            this.Controls.SetChildIndex(this.privateRenteFKP1, 0);
            this.Controls.SetChildIndex(this.privateRenteOBVARA1, 0);
            this.Controls.SetChildIndex(this.privateRenteXRP1, 0);
            this.Controls.SetChildIndex(this.privateRenteGNP1, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.pnlRentengarantiezeit.ResumeLayout(false);
            this.pnlVersicherungsbeginn.ResumeLayout(false);
            this.pnlRentenbeginnalter.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktVariante;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvariante;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvariante;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        private DrateMex.CustomControls.Beitragserfassung.PrivateRenteXRP privateRenteXRP1;
        private DrateMex.CustomControls.Beitragserfassung.PrivateRenteGNP privateRenteGNP1;
        private DrateMex.CustomControls.Beitragserfassung.PrivateRenteFKP privateRenteFKP1;
        private DrateMex.CustomControls.Beitragserfassung.PrivateRenteOBVARA privateRenteOBVARA1;
        private Infragistics.Win.Misc.UltraPanel pnlRentenbeginnalter;
        private Infragistics.Win.Misc.UltraLabel lblRentenbeginnalter;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel pnlVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel lblVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.ButtonControls.InfoButton infoBeitragsvariante;
        private Infragistics.Win.Misc.UltraPanel pnlRentengarantiezeit;
        private Infragistics.Win.Misc.UltraLabel lblRentengarantiezeitJahre;
        private Infragistics.Win.Misc.UltraLabel lblRentengarantiezeit;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentengarantiezeit;
    }
}
