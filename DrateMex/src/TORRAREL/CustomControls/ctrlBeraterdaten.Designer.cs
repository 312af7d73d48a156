namespace DrateMex.TORRAREL.CustomControls {

    partial class ctrlBeraterdaten {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            panel1 = new Infragistics.Win.Misc.UltraPanel();
            label1 = new Infragistics.Win.Misc.UltraLabel();
            txtRegisternummerRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlFirma = new Infragistics.Win.Misc.UltraPanel();
            lblFirma = new Infragistics.Win.Misc.UltraLabel();
            txtFirma = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlTitel = new Infragistics.Win.Misc.UltraPanel();
            lblTitel = new Infragistics.Win.Misc.UltraLabel();
            txtTitel = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlVorname = new Infragistics.Win.Misc.UltraPanel();
            lblVorname = new Infragistics.Win.Misc.UltraLabel();
            txtVorname = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlName = new Infragistics.Win.Misc.UltraPanel();
            lblName = new Infragistics.Win.Misc.UltraLabel();
            txtName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlStrasse = new Infragistics.Win.Misc.UltraPanel();
            lblStrasse = new Infragistics.Win.Misc.UltraLabel();
            txtStrasse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            txtHausnummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlPLZOrt = new Infragistics.Win.Misc.UltraPanel();
            lblPLZ = new Infragistics.Win.Misc.UltraLabel();
            txtPLZ = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            lblOrt = new Infragistics.Win.Misc.UltraLabel();
            txtOrt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlTelefon = new Infragistics.Win.Misc.UltraPanel();
            lblTelefon = new Infragistics.Win.Misc.UltraLabel();
            txtTelefon1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlFax = new Infragistics.Win.Misc.UltraPanel();
            lblFax = new Infragistics.Win.Misc.UltraLabel();
            txtFax = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlEMail = new Infragistics.Win.Misc.UltraPanel();
            lblMail = new Infragistics.Win.Misc.UltraLabel();
            txtMail = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            pnlAnrede = new Infragistics.Win.Misc.UltraPanel();
            lblAnrede = new Infragistics.Win.Misc.UltraLabel();
            cbAnrede = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            pnlLand = new Infragistics.Win.Misc.UltraPanel();
            label2 = new Infragistics.Win.Misc.UltraLabel();
            cbLand = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            panel3 = new Infragistics.Win.Misc.UltraPanel();
            label3 = new Infragistics.Win.Misc.UltraLabel();
            txtGPNummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            exclamationMarkRegisternummer = new ExclamationMark();
            exclamationMarkFirma = new ExclamationMark();
            exclamationMarkVorname = new ExclamationMark();
            exclamationMarkName = new ExclamationMark();
            exclamationMarkStrasse = new ExclamationMark();
            exclamationMarkPlz = new ExclamationMark();
            exclamationMarkTelefon = new ExclamationMark();
            exclamationMarkFax = new ExclamationMark();
            exclamationMarkMail = new ExclamationMark();
            panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtRegisternummerRegisterstelle).BeginInit();
            pnlFirma.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtFirma).BeginInit();
            pnlTitel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtTitel).BeginInit();
            pnlVorname.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtVorname).BeginInit();
            pnlName.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtName).BeginInit();
            pnlStrasse.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtStrasse).BeginInit();
            ((System.ComponentModel.ISupportInitialize)txtHausnummer).BeginInit();
            pnlPLZOrt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtPLZ).BeginInit();
            ((System.ComponentModel.ISupportInitialize)txtOrt).BeginInit();
            pnlTelefon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtTelefon1).BeginInit();
            pnlFax.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtFax).BeginInit();
            pnlEMail.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtMail).BeginInit();
            pnlAnrede.SuspendLayout();
            pnlLand.SuspendLayout();
            panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)txtGPNummer).BeginInit();
            SuspendLayout();
            // 
            // panel1
            // 
            panel1.ClientArea.Controls.Add(exclamationMarkRegisternummer);
            panel1.ClientArea.Controls.Add(label1);
            panel1.ClientArea.Controls.Add(txtRegisternummerRegisterstelle);
            panel1.Location = new System.Drawing.Point(0, 321);
            panel1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            panel1.Name = "panel1";
            panel1.Size = new System.Drawing.Size(429, 22);
            panel1.TabIndex = 22;
            // 
            // label1
            // 
            label1.Location = new System.Drawing.Point(18, 0);
            label1.Margin = new System.Windows.Forms.Padding(0);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(163, 22);
            label1.TabIndex = 100;
            label1.Text = "Registernummer";
            // 
            // txtRegisternummerRegisterstelle
            // 
            txtRegisternummerRegisterstelle.Location = new System.Drawing.Point(181, 0);
            txtRegisternummerRegisterstelle.Margin = new System.Windows.Forms.Padding(0);
            txtRegisternummerRegisterstelle.Name = "txtRegisternummerRegisterstelle";
            txtRegisternummerRegisterstelle.Size = new System.Drawing.Size(220, 20);
            txtRegisternummerRegisterstelle.TabIndex = 23;
            txtRegisternummerRegisterstelle.Tag = null;
            txtRegisternummerRegisterstelle.Validated += new System.EventHandler(txtRegisternummerRegisterstelle_Validated);
            // 
            // pnlFirma
            // 
            pnlFirma.ClientArea.Controls.Add(exclamationMarkFirma);
            pnlFirma.ClientArea.Controls.Add(lblFirma);
            pnlFirma.ClientArea.Controls.Add(txtFirma);
            pnlFirma.Location = new System.Drawing.Point(0, 0);
            pnlFirma.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlFirma.Name = "pnlFirma";
            pnlFirma.Size = new System.Drawing.Size(429, 22);
            pnlFirma.TabIndex = 0;
            // 
            // lblFirma
            // 
            lblFirma.Location = new System.Drawing.Point(18, 0);
            lblFirma.Margin = new System.Windows.Forms.Padding(0);
            lblFirma.Name = "lblFirma";
            lblFirma.Size = new System.Drawing.Size(163, 22);
            lblFirma.TabIndex = 100;
            lblFirma.Text = "Firma";
            // 
            // txtFirma
            // 
            txtFirma.Location = new System.Drawing.Point(181, 0);
            txtFirma.Margin = new System.Windows.Forms.Padding(0);
            txtFirma.Name = "txtFirma";
            txtFirma.Size = new System.Drawing.Size(220, 20);
            txtFirma.TabIndex = 1;
            txtFirma.Tag = null;
            txtFirma.Validated += new System.EventHandler(txtFirma_Validated);
            // 
            // pnlTitel
            // 
            pnlTitel.ClientArea.Controls.Add(lblTitel);
            pnlTitel.ClientArea.Controls.Add(txtTitel);
            pnlTitel.Location = new System.Drawing.Point(0, 80);
            pnlTitel.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlTitel.Name = "pnlTitel";
            pnlTitel.Size = new System.Drawing.Size(429, 22);
            pnlTitel.TabIndex = 4;
            // 
            // lblTitel
            // 
            lblTitel.Location = new System.Drawing.Point(18, 0);
            lblTitel.Margin = new System.Windows.Forms.Padding(0);
            lblTitel.Name = "lblTitel";
            lblTitel.Size = new System.Drawing.Size(163, 22);
            lblTitel.TabIndex = 100;
            lblTitel.Text = "Titel";
            // 
            // txtTitel
            // 
            txtTitel.Location = new System.Drawing.Point(181, 0);
            txtTitel.Margin = new System.Windows.Forms.Padding(0);
            txtTitel.Name = "txtTitel";
            txtTitel.Size = new System.Drawing.Size(220, 20);
            txtTitel.TabIndex = 5;
            txtTitel.Tag = null;
            txtTitel.Validated += new System.EventHandler(txtTitel_Validated);
            // 
            // pnlVorname
            // 
            pnlVorname.ClientArea.Controls.Add(exclamationMarkVorname);
            pnlVorname.ClientArea.Controls.Add(lblVorname);
            pnlVorname.ClientArea.Controls.Add(txtVorname);
            pnlVorname.Location = new System.Drawing.Point(0, 106);
            pnlVorname.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlVorname.Name = "pnlVorname";
            pnlVorname.Size = new System.Drawing.Size(429, 22);
            pnlVorname.TabIndex = 6;
            // 
            // lblVorname
            // 
            lblVorname.Location = new System.Drawing.Point(18, 0);
            lblVorname.Margin = new System.Windows.Forms.Padding(0);
            lblVorname.Name = "lblVorname";
            lblVorname.Size = new System.Drawing.Size(163, 22);
            lblVorname.TabIndex = 100;
            lblVorname.Text = "Vorname";
            // 
            // txtVorname
            // 
            txtVorname.Location = new System.Drawing.Point(181, 0);
            txtVorname.Margin = new System.Windows.Forms.Padding(0);
            txtVorname.Name = "txtVorname";
            txtVorname.Size = new System.Drawing.Size(220, 20);
            txtVorname.TabIndex = 7;
            txtVorname.Tag = null;
            txtVorname.Validated += new System.EventHandler(txtVorname_Validated);
            // 
            // pnlName
            // 
            pnlName.ClientArea.Controls.Add(exclamationMarkName);
            pnlName.ClientArea.Controls.Add(lblName);
            pnlName.ClientArea.Controls.Add(txtName);
            pnlName.Location = new System.Drawing.Point(0, 133);
            pnlName.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlName.Name = "pnlName";
            pnlName.Size = new System.Drawing.Size(429, 22);
            pnlName.TabIndex = 8;
            // 
            // lblName
            // 
            lblName.Location = new System.Drawing.Point(18, 0);
            lblName.Margin = new System.Windows.Forms.Padding(0);
            lblName.Name = "lblName";
            lblName.Size = new System.Drawing.Size(163, 22);
            lblName.TabIndex = 100;
            lblName.Text = "Name";
            // 
            // txtName
            // 
            txtName.Location = new System.Drawing.Point(181, 0);
            txtName.Margin = new System.Windows.Forms.Padding(0);
            txtName.Name = "txtName";
            txtName.Size = new System.Drawing.Size(220, 20);
            txtName.TabIndex = 9;
            txtName.Tag = null;
            txtName.Validated += new System.EventHandler(txtName_Validated);
            // 
            // pnlStrasse
            // 
            pnlStrasse.ClientArea.Controls.Add(exclamationMarkStrasse);
            pnlStrasse.ClientArea.Controls.Add(lblStrasse);
            pnlStrasse.ClientArea.Controls.Add(txtStrasse);
            pnlStrasse.ClientArea.Controls.Add(txtHausnummer);
            pnlStrasse.Location = new System.Drawing.Point(0, 159);
            pnlStrasse.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlStrasse.Name = "pnlStrasse";
            pnlStrasse.Size = new System.Drawing.Size(429, 22);
            pnlStrasse.TabIndex = 10;
            // 
            // lblStrasse
            // 
            lblStrasse.Location = new System.Drawing.Point(18, 0);
            lblStrasse.Margin = new System.Windows.Forms.Padding(0);
            lblStrasse.Name = "lblStrasse";
            lblStrasse.Size = new System.Drawing.Size(163, 22);
            lblStrasse.TabIndex = 100;
            lblStrasse.Text = "Straße, Nr.";
            // 
            // txtStrasse
            // 
            txtStrasse.Location = new System.Drawing.Point(181, 0);
            txtStrasse.Margin = new System.Windows.Forms.Padding(0);
            txtStrasse.Name = "txtStrasse";
            txtStrasse.Size = new System.Drawing.Size(174, 20);
            txtStrasse.TabIndex = 11;
            txtStrasse.Tag = null;
            txtStrasse.Validated += new System.EventHandler(txtStrasse_Validated);
            // 
            // txtHausnummer
            // 
            txtHausnummer.Location = new System.Drawing.Point(361, 0);
            txtHausnummer.Margin = new System.Windows.Forms.Padding(0);
            txtHausnummer.Name = "txtHausnummer";
            txtHausnummer.Size = new System.Drawing.Size(40, 20);
            txtHausnummer.TabIndex = 12;
            txtHausnummer.Tag = null;
            txtHausnummer.Validated += new System.EventHandler(txtHausnummer_Validated);
            // 
            // pnlPLZOrt
            // 
            pnlPLZOrt.ClientArea.Controls.Add(exclamationMarkPlz);
            pnlPLZOrt.ClientArea.Controls.Add(lblPLZ);
            pnlPLZOrt.ClientArea.Controls.Add(txtPLZ);
            pnlPLZOrt.ClientArea.Controls.Add(lblOrt);
            pnlPLZOrt.ClientArea.Controls.Add(txtOrt);
            pnlPLZOrt.Location = new System.Drawing.Point(0, 186);
            pnlPLZOrt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlPLZOrt.Name = "pnlPLZOrt";
            pnlPLZOrt.Size = new System.Drawing.Size(429, 22);
            pnlPLZOrt.TabIndex = 13;
            // 
            // lblPLZ
            // 
            lblPLZ.Location = new System.Drawing.Point(18, 0);
            lblPLZ.Margin = new System.Windows.Forms.Padding(0);
            lblPLZ.Name = "lblPLZ";
            lblPLZ.Size = new System.Drawing.Size(163, 22);
            lblPLZ.TabIndex = 100;
            lblPLZ.Text = "PLZ";
            // 
            // txtPLZ
            // 
            txtPLZ.Location = new System.Drawing.Point(181, 0);
            txtPLZ.Margin = new System.Windows.Forms.Padding(0);
            txtPLZ.Name = "txtPLZ";
            txtPLZ.Size = new System.Drawing.Size(60, 20);
            txtPLZ.TabIndex = 14;
            txtPLZ.Tag = null;
            txtPLZ.Validated += new System.EventHandler(txtPLZ_Validated);
            // 
            // lblOrt
            // 
            lblOrt.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            lblOrt.Location = new System.Drawing.Point(245, 0);
            lblOrt.Margin = new System.Windows.Forms.Padding(0);
            lblOrt.Name = "lblOrt";
            lblOrt.Size = new System.Drawing.Size(23, 22);
            lblOrt.TabIndex = 15;
            lblOrt.Text = "Ort";
            // 
            // txtOrt
            // 
            txtOrt.Location = new System.Drawing.Point(271, 0);
            txtOrt.Margin = new System.Windows.Forms.Padding(0);
            txtOrt.Name = "txtOrt";
            txtOrt.Size = new System.Drawing.Size(130, 20);
            txtOrt.TabIndex = 15;
            txtOrt.Tag = null;
            txtOrt.Validated += new System.EventHandler(txtOrt_Validated);
            // 
            // pnlTelefon
            // 
            pnlTelefon.ClientArea.Controls.Add(exclamationMarkTelefon);
            pnlTelefon.ClientArea.Controls.Add(lblTelefon);
            pnlTelefon.ClientArea.Controls.Add(txtTelefon1);
            pnlTelefon.Location = new System.Drawing.Point(0, 240);
            pnlTelefon.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlTelefon.Name = "pnlTelefon";
            pnlTelefon.Size = new System.Drawing.Size(429, 22);
            pnlTelefon.TabIndex = 16;
            // 
            // lblTelefon
            // 
            lblTelefon.Location = new System.Drawing.Point(18, 0);
            lblTelefon.Margin = new System.Windows.Forms.Padding(0);
            lblTelefon.Name = "lblTelefon";
            lblTelefon.Size = new System.Drawing.Size(163, 22);
            lblTelefon.TabIndex = 100;
            lblTelefon.Text = "Telefon";
            // 
            // txtTelefon1
            // 
            txtTelefon1.Location = new System.Drawing.Point(181, 0);
            txtTelefon1.Margin = new System.Windows.Forms.Padding(0);
            txtTelefon1.Name = "txtTelefon1";
            txtTelefon1.Size = new System.Drawing.Size(220, 20);
            txtTelefon1.TabIndex = 17;
            txtTelefon1.Tag = null;
            txtTelefon1.Validated += new System.EventHandler(txtTelefon1_Validated);
            // 
            // pnlFax
            // 
            pnlFax.ClientArea.Controls.Add(exclamationMarkFax);
            pnlFax.ClientArea.Controls.Add(lblFax);
            pnlFax.ClientArea.Controls.Add(txtFax);
            pnlFax.Location = new System.Drawing.Point(0, 267);
            pnlFax.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlFax.Name = "pnlFax";
            pnlFax.Size = new System.Drawing.Size(429, 22);
            pnlFax.TabIndex = 18;
            // 
            // lblFax
            // 
            lblFax.Location = new System.Drawing.Point(18, 0);
            lblFax.Margin = new System.Windows.Forms.Padding(0);
            lblFax.Name = "lblFax";
            lblFax.Size = new System.Drawing.Size(163, 22);
            lblFax.TabIndex = 100;
            lblFax.Text = "Fax";
            // 
            // txtFax
            // 
            txtFax.Location = new System.Drawing.Point(181, 0);
            txtFax.Margin = new System.Windows.Forms.Padding(0);
            txtFax.Name = "txtFax";
            txtFax.Size = new System.Drawing.Size(220, 20);
            txtFax.TabIndex = 19;
            txtFax.Tag = null;
            txtFax.Validated += new System.EventHandler(txtFax_Validated);
            // 
            // pnlEMail
            // 
            pnlEMail.ClientArea.Controls.Add(exclamationMarkMail);
            pnlEMail.ClientArea.Controls.Add(lblMail);
            pnlEMail.ClientArea.Controls.Add(txtMail);
            pnlEMail.Location = new System.Drawing.Point(0, 294);
            pnlEMail.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            pnlEMail.Name = "pnlEMail";
            pnlEMail.Size = new System.Drawing.Size(429, 22);
            pnlEMail.TabIndex = 20;
            // 
            // lblMail
            // 
            lblMail.Location = new System.Drawing.Point(18, 0);
            lblMail.Margin = new System.Windows.Forms.Padding(0);
            lblMail.Name = "lblMail";
            lblMail.Size = new System.Drawing.Size(163, 22);
            lblMail.TabIndex = 100;
            lblMail.Text = "E-Mail";
            // 
            // txtMail
            // 
            txtMail.Location = new System.Drawing.Point(181, 0);
            txtMail.Margin = new System.Windows.Forms.Padding(0);
            txtMail.Name = "txtMail";
            txtMail.Size = new System.Drawing.Size(220, 20);
            txtMail.TabIndex = 21;
            txtMail.Tag = null;
            txtMail.Validated += new System.EventHandler(txtMail_Validated);
            // 
            // pnlAnrede
            // 
            pnlAnrede.ClientArea.Controls.Add(lblAnrede);
            pnlAnrede.ClientArea.Controls.Add(cbAnrede);
            pnlAnrede.Location = new System.Drawing.Point(0, 52);
            pnlAnrede.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
            pnlAnrede.Name = "pnlAnrede";
            pnlAnrede.Size = new System.Drawing.Size(429, 23);
            pnlAnrede.TabIndex = 2;
            // 
            // lblAnrede
            // 
            lblAnrede.Location = new System.Drawing.Point(18, 0);
            lblAnrede.Margin = new System.Windows.Forms.Padding(0);
            lblAnrede.Name = "lblAnrede";
            lblAnrede.Size = new System.Drawing.Size(163, 23);
            lblAnrede.TabIndex = 100;
            lblAnrede.Text = "Anrede";
            // 
            // cbAnrede
            // 
            cbAnrede.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            cbAnrede.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            cbAnrede.Location = new System.Drawing.Point(181, 0);
            cbAnrede.Margin = new System.Windows.Forms.Padding(0);
            cbAnrede.Name = "cbAnrede";
            cbAnrede.Size = new System.Drawing.Size(220, 21);
            cbAnrede.TabIndex = 3;
            cbAnrede.ValueChanged += new System.EventHandler(cbAnrede_SelectedIndexChanged);
            // 
            // pnlLand
            // 
            pnlLand.ClientArea.Controls.Add(label2);
            pnlLand.ClientArea.Controls.Add(cbLand);
            pnlLand.Location = new System.Drawing.Point(0, 212);
            pnlLand.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
            pnlLand.Name = "pnlLand";
            pnlLand.Size = new System.Drawing.Size(429, 23);
            pnlLand.TabIndex = 14;
            // 
            // label2
            // 
            label2.Location = new System.Drawing.Point(18, 0);
            label2.Margin = new System.Windows.Forms.Padding(0);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(163, 23);
            label2.TabIndex = 100;
            label2.Text = "Land";
            // 
            // cbLand
            // 
            cbLand.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            cbLand.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            cbLand.Location = new System.Drawing.Point(181, 0);
            cbLand.Margin = new System.Windows.Forms.Padding(0);
            cbLand.Name = "cbLand";
            cbLand.Size = new System.Drawing.Size(220, 21);
            cbLand.TabIndex = 3;
            cbLand.ValueChanged += new System.EventHandler(cbLand_SelectedIndexChanged);
            // 
            // panel3
            // 
            panel3.ClientArea.Controls.Add(label3);
            panel3.ClientArea.Controls.Add(txtGPNummer);
            panel3.Location = new System.Drawing.Point(0, 26);
            panel3.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            panel3.Name = "panel3";
            panel3.Size = new System.Drawing.Size(429, 22);
            panel3.TabIndex = 1;
            // 
            // label3
            // 
            label3.Location = new System.Drawing.Point(18, 0);
            label3.Margin = new System.Windows.Forms.Padding(0);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(163, 22);
            label3.TabIndex = 100;
            label3.Text = "Geschäftspartner-Nummer";
            // 
            // txtGPNummer
            // 
            txtGPNummer.Location = new System.Drawing.Point(181, 0);
            txtGPNummer.Margin = new System.Windows.Forms.Padding(0);
            txtGPNummer.Name = "txtGPNummer";
            txtGPNummer.Size = new System.Drawing.Size(220, 20);
            txtGPNummer.TabIndex = 1;
            txtGPNummer.Tag = null;
            txtGPNummer.Validated += new System.EventHandler(txtGPNummer_Validated);
            // 
            // exclamationMarkRegisternummer
            // 
            exclamationMarkRegisternummer.Location = new System.Drawing.Point(404, 2);
            exclamationMarkRegisternummer.Name = "exclamationMarkRegisternummer";
            exclamationMarkRegisternummer.Size = new System.Drawing.Size(18, 18);
            exclamationMarkRegisternummer.TabIndex = 31;
            exclamationMarkRegisternummer.TabStop = false;
            // 
            // exclamationMarkFirma
            // 
            exclamationMarkFirma.Location = new System.Drawing.Point(404, 2);
            exclamationMarkFirma.Name = "exclamationMarkFirma";
            exclamationMarkFirma.Size = new System.Drawing.Size(18, 18);
            exclamationMarkFirma.TabIndex = 15;
            exclamationMarkFirma.TabStop = false;
            // 
            // exclamationMarkVorname
            // 
            exclamationMarkVorname.Location = new System.Drawing.Point(404, 2);
            exclamationMarkVorname.Name = "exclamationMarkVorname";
            exclamationMarkVorname.Size = new System.Drawing.Size(18, 18);
            exclamationMarkVorname.TabIndex = 17;
            exclamationMarkVorname.TabStop = false;
            // 
            // exclamationMarkName
            // 
            exclamationMarkName.Location = new System.Drawing.Point(404, 2);
            exclamationMarkName.Name = "exclamationMarkName";
            exclamationMarkName.Size = new System.Drawing.Size(18, 18);
            exclamationMarkName.TabIndex = 18;
            exclamationMarkName.TabStop = false;
            // 
            // exclamationMarkStrasse
            // 
            exclamationMarkStrasse.Location = new System.Drawing.Point(404, 2);
            exclamationMarkStrasse.Name = "exclamationMarkStrasse";
            exclamationMarkStrasse.Size = new System.Drawing.Size(18, 18);
            exclamationMarkStrasse.TabIndex = 19;
            exclamationMarkStrasse.TabStop = false;
            // 
            // exclamationMarkPlz
            // 
            exclamationMarkPlz.Location = new System.Drawing.Point(404, 2);
            exclamationMarkPlz.Name = "exclamationMarkPlz";
            exclamationMarkPlz.Size = new System.Drawing.Size(18, 18);
            exclamationMarkPlz.TabIndex = 20;
            exclamationMarkPlz.TabStop = false;
            // 
            // exclamationMarkTelefon
            // 
            exclamationMarkTelefon.Location = new System.Drawing.Point(404, 2);
            exclamationMarkTelefon.Name = "exclamationMarkTelefon";
            exclamationMarkTelefon.Size = new System.Drawing.Size(18, 18);
            exclamationMarkTelefon.TabIndex = 23;
            exclamationMarkTelefon.TabStop = false;
            // 
            // exclamationMarkFax
            // 
            exclamationMarkFax.Location = new System.Drawing.Point(404, 2);
            exclamationMarkFax.Name = "exclamationMarkFax";
            exclamationMarkFax.Size = new System.Drawing.Size(18, 18);
            exclamationMarkFax.TabIndex = 25;
            exclamationMarkFax.TabStop = false;
            // 
            // exclamationMarkMail
            // 
            exclamationMarkMail.Location = new System.Drawing.Point(404, 3);
            exclamationMarkMail.Name = "exclamationMarkMail";
            exclamationMarkMail.Size = new System.Drawing.Size(18, 18);
            exclamationMarkMail.TabIndex = 27;
            exclamationMarkMail.TabStop = false;
            // 
            // ctrlBeraterdaten
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(panel3);
            Controls.Add(pnlLand);
            Controls.Add(pnlAnrede);
            Controls.Add(panel1);
            Controls.Add(pnlFirma);
            Controls.Add(pnlTitel);
            Controls.Add(pnlVorname);
            Controls.Add(pnlName);
            Controls.Add(pnlStrasse);
            Controls.Add(pnlPLZOrt);
            Controls.Add(pnlTelefon);
            Controls.Add(pnlFax);
            Controls.Add(pnlEMail);
            Name = "ctrlBeraterdaten";
            Size = new System.Drawing.Size(429, 355);
            panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtRegisternummerRegisterstelle).EndInit();
            pnlFirma.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtFirma).EndInit();
            pnlTitel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtTitel).EndInit();
            pnlVorname.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtVorname).EndInit();
            pnlName.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtName).EndInit();
            pnlStrasse.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtStrasse).EndInit();
            ((System.ComponentModel.ISupportInitialize)txtHausnummer).EndInit();
            pnlPLZOrt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtPLZ).EndInit();
            ((System.ComponentModel.ISupportInitialize)txtOrt).EndInit();
            pnlTelefon.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtTelefon1).EndInit();
            pnlFax.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtFax).EndInit();
            pnlEMail.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtMail).EndInit();
            pnlAnrede.ResumeLayout(false);
            pnlLand.ResumeLayout(false);
            panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)txtGPNummer).EndInit();
            ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtRegisternummerRegisterstelle;
        private Infragistics.Win.Misc.UltraPanel pnlFirma;
        private Infragistics.Win.Misc.UltraLabel lblFirma;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFirma;
        private Infragistics.Win.Misc.UltraPanel pnlTitel;
        private Infragistics.Win.Misc.UltraLabel lblTitel;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtTitel;
        private Infragistics.Win.Misc.UltraPanel pnlVorname;
        private Infragistics.Win.Misc.UltraLabel lblVorname;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVorname;
        private Infragistics.Win.Misc.UltraPanel pnlName;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        private Infragistics.Win.Misc.UltraPanel pnlStrasse;
        private Infragistics.Win.Misc.UltraLabel lblStrasse;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtStrasse;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtHausnummer;
        private Infragistics.Win.Misc.UltraPanel pnlPLZOrt;
        private Infragistics.Win.Misc.UltraLabel lblPLZ;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPLZ;
        public Infragistics.Win.Misc.UltraLabel lblOrt;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtOrt;
        private Infragistics.Win.Misc.UltraPanel pnlTelefon;
        private Infragistics.Win.Misc.UltraLabel lblTelefon;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefon1;
        private Infragistics.Win.Misc.UltraPanel pnlFax;
        private Infragistics.Win.Misc.UltraLabel lblFax;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFax;
        private Infragistics.Win.Misc.UltraPanel pnlEMail;
        private Infragistics.Win.Misc.UltraLabel lblMail;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtMail;
        private ExclamationMark exclamationMarkFirma;
        private ExclamationMark exclamationMarkRegisternummer;
        private ExclamationMark exclamationMarkVorname;
        private ExclamationMark exclamationMarkName;
        private ExclamationMark exclamationMarkStrasse;
        private ExclamationMark exclamationMarkPlz;
        private ExclamationMark exclamationMarkTelefon;
        private ExclamationMark exclamationMarkFax;
        private ExclamationMark exclamationMarkMail;
        public Infragistics.Win.Misc.UltraPanel pnlAnrede;
        public Infragistics.Win.Misc.UltraLabel lblAnrede;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnrede;
        public Infragistics.Win.Misc.UltraPanel pnlLand;
        public Infragistics.Win.Misc.UltraLabel label2;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbLand;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtGPNummer;
    }
}
