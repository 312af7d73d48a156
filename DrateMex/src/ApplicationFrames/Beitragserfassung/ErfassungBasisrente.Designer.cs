namespace DrateMex.ApplicationFrames.Beitragserfassung
{
    partial class ErfassungBasisrente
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.pnlProduktvariante = new Infragistics.Win.Misc.UltraPanel();
            this.cbProduktVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlVersicherungsbeginn = new Infragistics.Win.Misc.UltraPanel();
            this.lblVersicherungsbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRentenbeginnalter = new Infragistics.Win.Misc.UltraPanel();
            this.lblRentenbeginnalter = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRentengarantiezeit = new Infragistics.Win.Misc.UltraPanel();
            this.lblRentengarantiezeitJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentengarantiezeit = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentengarantiezeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoBeitragsvariante = new Common_UI.ButtonControls.InfoButton();
            this.cbBeitragsvariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.basisrenteGNR1 = new DrateMex.CustomControls.Beitragserfassung.BasisrenteGNR();
            this.basisrenteOBVARA1 = new DrateMex.CustomControls.Beitragserfassung.BasisrenteOBVARA();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlProduktvariante.ClientArea.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktVariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlVersicherungsbeginn.ClientArea.SuspendLayout();
            this.pnlVersicherungsbeginn.SuspendLayout();
            this.pnlRentenbeginnalter.ClientArea.SuspendLayout();
            this.pnlRentenbeginnalter.SuspendLayout();
            this.pnlRentengarantiezeit.ClientArea.SuspendLayout();
            this.pnlRentengarantiezeit.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvariante)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(555, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(58, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Basisrente";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(293, 653);
            this.btnAbbrechen.TabIndex = 5;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(167, 653);
            this.btnOk.TabIndex = 4;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(281, 23);
            this.lblProduktvariante.TabIndex = 1;
            this.lblProduktvariante.Text = "Produkt";
            // 
            // pnlProduktvariante
            // 
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbProduktVariante);
            this.pnlProduktvariante.Location = new System.Drawing.Point(5, 20);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new System.Drawing.Size(520, 23);
            this.pnlProduktvariante.TabIndex = 0;
            // 
            // cbProduktVariante
            // 
            this.cbProduktVariante.DisplayMember = "Value";
            this.cbProduktVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProduktVariante.Location = new System.Drawing.Point(292, 0);
            this.cbProduktVariante.Name = "cbProduktVariante";
            this.cbProduktVariante.Size = new System.Drawing.Size(212, 21);
            this.cbProduktVariante.TabIndex = 0;
            this.cbProduktVariante.ValueMember = "Key";
            this.cbProduktVariante.ValueChanged += new System.EventHandler(this.cbProduktVariante_SelectedValueChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlVersicherungsbeginn);
            this.groupBox1.Controls.Add(this.pnlRentenbeginnalter);
            this.groupBox1.Controls.Add(this.pnlRentengarantiezeit);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.pnlProduktvariante);
            this.groupBox1.Location = new System.Drawing.Point(11, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(532, 152);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.Text = "Produktauswahl";
            // 
            // pnlVersicherungsbeginn
            // 
            this.pnlVersicherungsbeginn.ClientArea.Controls.Add(this.lblVersicherungsbeginn);
            this.pnlVersicherungsbeginn.ClientArea.Controls.Add(this.label4);
            this.pnlVersicherungsbeginn.Location = new System.Drawing.Point(5, 72);
            this.pnlVersicherungsbeginn.Name = "pnlVersicherungsbeginn";
            this.pnlVersicherungsbeginn.Size = new System.Drawing.Size(520, 23);
            this.pnlVersicherungsbeginn.TabIndex = 3;
            // 
            // lblVersicherungsbeginn
            // 
            this.lblVersicherungsbeginn.Location = new System.Drawing.Point(292, 0);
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
            this.pnlRentenbeginnalter.Size = new System.Drawing.Size(520, 23);
            this.pnlRentenbeginnalter.TabIndex = 2;
            // 
            // lblRentenbeginnalter
            // 
            this.lblRentenbeginnalter.Location = new System.Drawing.Point(292, 0);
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
            // pnlRentengarantiezeit
            // 
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.lblRentengarantiezeitJahre);
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.lblRentengarantiezeit);
            this.pnlRentengarantiezeit.ClientArea.Controls.Add(this.cbRentengarantiezeit);
            this.pnlRentengarantiezeit.Location = new System.Drawing.Point(5, 124);
            this.pnlRentengarantiezeit.Name = "pnlRentengarantiezeit";
            this.pnlRentengarantiezeit.Size = new System.Drawing.Size(520, 25);
            this.pnlRentengarantiezeit.TabIndex = 4;
            // 
            // lblRentengarantiezeitJahre
            // 
            this.lblRentengarantiezeitJahre.Location = new System.Drawing.Point(345, 2);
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
            this.lblRentengarantiezeit.Text = "Qualifizierte Hinterbliebenenabsicherung";
            // 
            // cbRentengarantiezeit
            // 
            this.cbRentengarantiezeit.DisplayMember = "Value";
            this.cbRentengarantiezeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentengarantiezeit.Location = new System.Drawing.Point(292, 0);
            this.cbRentengarantiezeit.Name = "cbRentengarantiezeit";
            this.cbRentengarantiezeit.Size = new System.Drawing.Size(47, 21);
            this.cbRentengarantiezeit.TabIndex = 5;
            this.cbRentengarantiezeit.ValueMember = "Key";
            this.cbRentengarantiezeit.ValueChanged += new System.EventHandler(this.cbRentengarantiezeit_SelectedIndexChanged);
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.infoBeitragsvariante);
            this.panel1.ClientArea.Controls.Add(this.cbBeitragsvariante);
            this.panel1.ClientArea.Controls.Add(this.label2);
            this.panel1.Location = new System.Drawing.Point(5, 46);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(520, 23);
            this.panel1.TabIndex = 1;
            // 
            // infoBeitragsvariante
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvariante.Appearance = appearance1;
            this.infoBeitragsvariante.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragsvariante.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragsvariante.Location = new System.Drawing.Point(263, 0);
            this.infoBeitragsvariante.Name = "infoBeitragsvariante";
            this.infoBeitragsvariante.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragsvariante.TabIndex = 14;
            this.infoBeitragsvariante.TabStop = false;
            this.infoBeitragsvariante.Tag = "infoButton";
            this.infoBeitragsvariante.Click += new System.EventHandler(this.infoBeitragsvariante_Click);
            // 
            // cbBeitragsvariante
            // 
            this.cbBeitragsvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBeitragsvariante.Location = new System.Drawing.Point(292, 0);
            this.cbBeitragsvariante.Name = "cbBeitragsvariante";
            this.cbBeitragsvariante.Size = new System.Drawing.Size(212, 21);
            this.cbBeitragsvariante.TabIndex = 1;
            this.cbBeitragsvariante.ValueChanged += new System.EventHandler(this.cbBeitragsvariante_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(257, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Beitragsvariante";
            // 
            // basisrenteGNR1
            // 
            this.basisrenteGNR1.Location = new System.Drawing.Point(11, 194);
            this.basisrenteGNR1.Name = "basisrenteGNR1";
            this.basisrenteGNR1.Size = new System.Drawing.Size(536, 453);
            this.basisrenteGNR1.Style = null;
            this.basisrenteGNR1.TabIndex = 2;
            // 
            // basisrenteOBVARA1
            // 
            this.basisrenteOBVARA1.Location = new System.Drawing.Point(11, 194);
            this.basisrenteOBVARA1.Name = "basisrenteOBVARA1";
            this.basisrenteOBVARA1.Size = new System.Drawing.Size(536, 315);
            this.basisrenteOBVARA1.Style = null;
            this.basisrenteOBVARA1.TabIndex = 2;
            // 
            // ErfassungBasisrente
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(555, 685);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.basisrenteGNR1);
            this.Controls.Add(this.basisrenteOBVARA1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "ErfassungBasisrente";
            this.Text = "Erfassung Beitrag";
            this.Titel = "Basisrente";
            this.Controls.SetChildIndex(this.basisrenteOBVARA1, 0);
            this.Controls.SetChildIndex(this.basisrenteGNR1, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktVariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.pnlVersicherungsbeginn.ClientArea.ResumeLayout(false);
            this.pnlVersicherungsbeginn.ResumeLayout(false);
            this.pnlRentenbeginnalter.ClientArea.ResumeLayout(false);
            this.pnlRentenbeginnalter.ResumeLayout(false);
            this.pnlRentengarantiezeit.ClientArea.ResumeLayout(false);
            this.pnlRentengarantiezeit.ClientArea.PerformLayout();
            this.pnlRentengarantiezeit.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ClientArea.PerformLayout();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvariante)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktVariante;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvariante;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvariante;
        private Infragistics.Win.Misc.UltraLabel label2;
        private DrateMex.CustomControls.Beitragserfassung.BasisrenteGNR basisrenteGNR1;
        private Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        private DrateMex.CustomControls.Beitragserfassung.BasisrenteOBVARA basisrenteOBVARA1;
        private Infragistics.Win.Misc.UltraPanel pnlRentenbeginnalter;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblRentenbeginnalter;
        private Infragistics.Win.Misc.UltraPanel pnlVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel lblVersicherungsbeginn;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.ButtonControls.InfoButton infoBeitragsvariante;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentengarantiezeit;
        private Infragistics.Win.Misc.UltraLabel lblRentengarantiezeit;
        private Infragistics.Win.Misc.UltraLabel lblRentengarantiezeitJahre;
        private Infragistics.Win.Misc.UltraPanel pnlRentengarantiezeit;
    }
}
