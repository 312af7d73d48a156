namespace DrateMex.TORRAREL.CustomControls
{
    partial class VertragTORRAREL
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.exclamationMarkName = new ExclamationMark();
            this.exclamationMarkVorname = new ExclamationMark();
            this.deGeburtsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.txtName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.txtVorname = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.txtTitel = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.exclamationMarkOrt = new ExclamationMark();
            this.exclamationMarkPlz = new ExclamationMark();
            this.exclamationMarkStrasse = new ExclamationMark();
            this.exclamationMarkFirma = new ExclamationMark();
            this.txtOrt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.txtPLZ = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.txtStrasse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.txtFirma = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.exclamationMarkAuszahlungssumme = new ExclamationMark();
            this.neAuszahlungssumme = new Common_UI.Components.Input.CurrencyInput();
            this.deVertragsstandmitteilung = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
            this.exclamationMarkVertragsnummer = new ExclamationMark();
            this.deVertragsablaufdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.txtVertragsnummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbVI = new System.Windows.Forms.RadioButton();
            this.rdbPA = new System.Windows.Forms.RadioButton();
            this.rdbNein = new System.Windows.Forms.RadioButton();
            this.btnInfoWiederanlage = new Common_UI.ButtonControls.InfoButton();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deGeburtsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVorname)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTitel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtFirma)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungssumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVertragsstandmitteilung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox4)).BeginInit();
            this.groupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deVertragsablaufdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVertragsnummer)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.exclamationMarkName);
            this.groupBox1.Controls.Add(this.exclamationMarkVorname);
            this.groupBox1.Controls.Add(this.deGeburtsdatum);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.txtName);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.txtVorname);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.txtTitel);
            this.groupBox1.Location = new System.Drawing.Point(2, 4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(383, 126);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Bezugsberechtigter im Erlebensfall";
            // 
            // exclamationMarkName
            // 
            this.exclamationMarkName.Location = new System.Drawing.Point(363, 68);
            this.exclamationMarkName.Name = "exclamationMarkName";
            this.exclamationMarkName.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkName.TabIndex = 19;
            this.exclamationMarkName.TabStop = false;
            // 
            // exclamationMarkVorname
            // 
            this.exclamationMarkVorname.Location = new System.Drawing.Point(363, 42);
            this.exclamationMarkVorname.Name = "exclamationMarkVorname";
            this.exclamationMarkVorname.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkVorname.TabIndex = 18;
            this.exclamationMarkVorname.TabStop = false;
            // 
            // deGeburtsdatum
            // 
            this.deGeburtsdatum.Location = new System.Drawing.Point(192, 94);
            this.deGeburtsdatum.Name = "deGeburtsdatum";
            this.deGeburtsdatum.Size = new System.Drawing.Size(169, 21);
            this.deGeburtsdatum.TabIndex = 3;
            this.deGeburtsdatum.Validated += new System.EventHandler(this.deGeburtsdatum_Validated);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(10, 94);
            this.label5.Margin = new System.Windows.Forms.Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(177, 22);
            this.label5.TabIndex = 15;
            this.label5.Text = "Geburtsdatum";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 68);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(177, 22);
            this.label4.TabIndex = 13;
            this.label4.Text = "Name";
            // 
            // txtName
            // 
            this.txtName.Location = new System.Drawing.Point(192, 68);
            this.txtName.Margin = new System.Windows.Forms.Padding(0);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(169, 21);
            this.txtName.TabIndex = 2;
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 42);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(177, 22);
            this.label3.TabIndex = 9;
            this.label3.Text = "Vorname";
            // 
            // txtVorname
            // 
            this.txtVorname.Location = new System.Drawing.Point(192, 42);
            this.txtVorname.Margin = new System.Windows.Forms.Padding(0);
            this.txtVorname.Name = "txtVorname";
            this.txtVorname.Size = new System.Drawing.Size(169, 21);
            this.txtVorname.TabIndex = 1;
            this.txtVorname.Validated += new System.EventHandler(this.txtVorname_Validated);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 16);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(177, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Titel";
            // 
            // txtTitel
            // 
            this.txtTitel.Location = new System.Drawing.Point(192, 16);
            this.txtTitel.Margin = new System.Windows.Forms.Padding(0);
            this.txtTitel.Name = "txtTitel";
            this.txtTitel.Size = new System.Drawing.Size(169, 21);
            this.txtTitel.TabIndex = 0;
            this.txtTitel.Validated += new System.EventHandler(this.txtTitel_Validated);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.exclamationMarkOrt);
            this.groupBox2.Controls.Add(this.exclamationMarkPlz);
            this.groupBox2.Controls.Add(this.exclamationMarkStrasse);
            this.groupBox2.Controls.Add(this.exclamationMarkFirma);
            this.groupBox2.Controls.Add(this.txtOrt);
            this.groupBox2.Controls.Add(this.label9);
            this.groupBox2.Controls.Add(this.label10);
            this.groupBox2.Controls.Add(this.txtPLZ);
            this.groupBox2.Controls.Add(this.label11);
            this.groupBox2.Controls.Add(this.txtStrasse);
            this.groupBox2.Controls.Add(this.label12);
            this.groupBox2.Controls.Add(this.txtFirma);
            this.groupBox2.Location = new System.Drawing.Point(390, 4);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(385, 126);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.Text = "Auszahlende Versicherungsgesellschaft";
            // 
            // exclamationMarkOrt
            // 
            this.exclamationMarkOrt.Location = new System.Drawing.Point(363, 94);
            this.exclamationMarkOrt.Name = "exclamationMarkOrt";
            this.exclamationMarkOrt.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkOrt.TabIndex = 27;
            this.exclamationMarkOrt.TabStop = false;
            // 
            // exclamationMarkPlz
            // 
            this.exclamationMarkPlz.Location = new System.Drawing.Point(363, 68);
            this.exclamationMarkPlz.Name = "exclamationMarkPlz";
            this.exclamationMarkPlz.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkPlz.TabIndex = 26;
            this.exclamationMarkPlz.TabStop = false;
            // 
            // exclamationMarkStrasse
            // 
            this.exclamationMarkStrasse.Location = new System.Drawing.Point(363, 42);
            this.exclamationMarkStrasse.Name = "exclamationMarkStrasse";
            this.exclamationMarkStrasse.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkStrasse.TabIndex = 25;
            this.exclamationMarkStrasse.TabStop = false;
            // 
            // exclamationMarkFirma
            // 
            this.exclamationMarkFirma.Location = new System.Drawing.Point(363, 17);
            this.exclamationMarkFirma.Name = "exclamationMarkFirma";
            this.exclamationMarkFirma.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkFirma.TabIndex = 21;
            this.exclamationMarkFirma.TabStop = false;
            // 
            // txtOrt
            // 
            this.txtOrt.Location = new System.Drawing.Point(192, 94);
            this.txtOrt.Margin = new System.Windows.Forms.Padding(0);
            this.txtOrt.Name = "txtOrt";
            this.txtOrt.Size = new System.Drawing.Size(169, 21);
            this.txtOrt.TabIndex = 3;
            this.txtOrt.Validated += new System.EventHandler(this.txtOrt_Validated);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(10, 94);
            this.label9.Margin = new System.Windows.Forms.Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(177, 22);
            this.label9.TabIndex = 23;
            this.label9.Text = "Ort";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(10, 68);
            this.label10.Margin = new System.Windows.Forms.Padding(0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(177, 22);
            this.label10.TabIndex = 21;
            this.label10.Text = "PLZ";
            // 
            // txtPLZ
            // 
            this.txtPLZ.Location = new System.Drawing.Point(192, 68);
            this.txtPLZ.Margin = new System.Windows.Forms.Padding(0);
            this.txtPLZ.Name = "txtPLZ";
            this.txtPLZ.Size = new System.Drawing.Size(169, 21);
            this.txtPLZ.TabIndex = 2;
            this.txtPLZ.Validated += new System.EventHandler(this.txtPLZ_Validated);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(10, 42);
            this.label11.Margin = new System.Windows.Forms.Padding(0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(177, 22);
            this.label11.TabIndex = 19;
            this.label11.Text = "Straße, Nr.";
            // 
            // txtStrasse
            // 
            this.txtStrasse.Location = new System.Drawing.Point(192, 42);
            this.txtStrasse.Margin = new System.Windows.Forms.Padding(0);
            this.txtStrasse.Name = "txtStrasse";
            this.txtStrasse.Size = new System.Drawing.Size(169, 21);
            this.txtStrasse.TabIndex = 1;
            this.txtStrasse.Validated += new System.EventHandler(this.txtStrasse_Validated);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(10, 16);
            this.label12.Margin = new System.Windows.Forms.Padding(0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(177, 22);
            this.label12.TabIndex = 17;
            this.label12.Text = "Firma";
            // 
            // txtFirma
            // 
            this.txtFirma.Location = new System.Drawing.Point(192, 16);
            this.txtFirma.Margin = new System.Windows.Forms.Padding(0);
            this.txtFirma.Name = "txtFirma";
            this.txtFirma.Size = new System.Drawing.Size(169, 21);
            this.txtFirma.TabIndex = 0;
            this.txtFirma.Validated += new System.EventHandler(this.txtFirma_Validated);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.exclamationMarkAuszahlungssumme);
            this.groupBox3.Controls.Add(this.neAuszahlungssumme);
            this.groupBox3.Controls.Add(this.deVertragsstandmitteilung);
            this.groupBox3.Controls.Add(this.label7);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Location = new System.Drawing.Point(390, 144);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(385, 74);
            this.groupBox3.TabIndex = 3;
            this.groupBox3.Text = "Vertragsstandmitteilung";
            // 
            // exclamationMarkAuszahlungssumme
            // 
            this.exclamationMarkAuszahlungssumme.Location = new System.Drawing.Point(363, 16);
            this.exclamationMarkAuszahlungssumme.Name = "exclamationMarkAuszahlungssumme";
            this.exclamationMarkAuszahlungssumme.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkAuszahlungssumme.TabIndex = 23;
            this.exclamationMarkAuszahlungssumme.TabStop = false;
            // 
            // neAuszahlungssumme
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAuszahlungssumme.Appearance = appearance1;
            this.neAuszahlungssumme.AutoSize = false;
            this.neAuszahlungssumme.Location = new System.Drawing.Point(192, 16);
            this.neAuszahlungssumme.Name = "neAuszahlungssumme";
            this.neAuszahlungssumme.PromptChar = ' ';
            this.neAuszahlungssumme.Size = new System.Drawing.Size(169, 22);
            this.neAuszahlungssumme.TabIndex = 0;
            this.neAuszahlungssumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAuszahlungssumme.Validated += new System.EventHandler(this.neAuszahlungssumme_Validated);
            // 
            // deVertragsstandmitteilung
            // 
            this.deVertragsstandmitteilung.Location = new System.Drawing.Point(192, 42);
            this.deVertragsstandmitteilung.Name = "deVertragsstandmitteilung";
            this.deVertragsstandmitteilung.Size = new System.Drawing.Size(169, 21);
            this.deVertragsstandmitteilung.TabIndex = 1;
            this.deVertragsstandmitteilung.Validated += new System.EventHandler(this.deVertragsstandmitteilung_Validated);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(10, 42);
            this.label7.Margin = new System.Windows.Forms.Padding(0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(265, 22);
            this.label7.TabIndex = 13;
            this.label7.Text = "Datum Vertragsstandmitteilung";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(10, 16);
            this.label8.Margin = new System.Windows.Forms.Padding(0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(177, 22);
            this.label8.TabIndex = 11;
            this.label8.Text = "Auszahlungssumme";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.exclamationMarkVertragsnummer);
            this.groupBox4.Controls.Add(this.deVertragsablaufdatum);
            this.groupBox4.Controls.Add(this.label1);
            this.groupBox4.Controls.Add(this.label6);
            this.groupBox4.Controls.Add(this.txtVertragsnummer);
            this.groupBox4.Location = new System.Drawing.Point(2, 144);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(383, 74);
            this.groupBox4.TabIndex = 1;
            this.groupBox4.Text = "Vertragsinformation";
            // 
            // exclamationMarkVertragsnummer
            // 
            this.exclamationMarkVertragsnummer.Location = new System.Drawing.Point(363, 17);
            this.exclamationMarkVertragsnummer.Name = "exclamationMarkVertragsnummer";
            this.exclamationMarkVertragsnummer.Size = new System.Drawing.Size(18, 18);
            this.exclamationMarkVertragsnummer.TabIndex = 21;
            this.exclamationMarkVertragsnummer.TabStop = false;
            // 
            // deVertragsablaufdatum
            // 
            this.deVertragsablaufdatum.Location = new System.Drawing.Point(192, 42);
            this.deVertragsablaufdatum.Name = "deVertragsablaufdatum";
            this.deVertragsablaufdatum.Size = new System.Drawing.Size(169, 21);
            this.deVertragsablaufdatum.TabIndex = 1;
            this.deVertragsablaufdatum.Validated += new System.EventHandler(this.deVertragsablaufdatum_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 42);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(177, 22);
            this.label1.TabIndex = 13;
            this.label1.Text = "Vertragsablaufdatum";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(10, 16);
            this.label6.Margin = new System.Windows.Forms.Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(177, 22);
            this.label6.TabIndex = 11;
            this.label6.Text = "Vertragsnummer";
            // 
            // txtVertragsnummer
            // 
            this.txtVertragsnummer.Location = new System.Drawing.Point(192, 16);
            this.txtVertragsnummer.Margin = new System.Windows.Forms.Padding(0);
            this.txtVertragsnummer.Name = "txtVertragsnummer";
            this.txtVertragsnummer.Size = new System.Drawing.Size(169, 21);
            this.txtVertragsnummer.TabIndex = 0;
            this.txtVertragsnummer.Validated += new System.EventHandler(this.txtVertragsnummer_Validated);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(12, 225);
            this.label13.Margin = new System.Windows.Forms.Padding(0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(177, 22);
            this.label13.TabIndex = 14;
            this.label13.Text = "Wiederanlage";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbVI);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbPA);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbNein);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(198, 225);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(526, 22);
            this.flowLayoutPanel1.TabIndex = 15;
            // 
            // rdbVI
            // 
            this.rdbVI.Location = new System.Drawing.Point(0, 4);
            this.rdbVI.Margin = new System.Windows.Forms.Padding(0);
            this.rdbVI.Name = "rdbVI";
            this.rdbVI.Size = new System.Drawing.Size(176, 22);
            this.rdbVI.TabIndex = 0;
            this.rdbVI.TabStop = true;
            this.rdbVI.Text = "ja, für den Interessenten";
            this.rdbVI.CheckedChanged += new System.EventHandler(this.rdbVI_CheckedChanged);
            // 
            // rdbPA
            // 
            this.rdbPA.Location = new System.Drawing.Point(176, 4);
            this.rdbPA.Margin = new System.Windows.Forms.Padding(0);
            this.rdbPA.Name = "rdbPA";
            this.rdbPA.Size = new System.Drawing.Size(176, 22);
            this.rdbPA.TabIndex = 1;
            this.rdbPA.TabStop = true;
            this.rdbPA.Text = "ja, für den Partner";
            this.rdbPA.CheckedChanged += new System.EventHandler(this.rdbPA_CheckedChanged);
            // 
            // rdbNein
            // 
            this.rdbNein.Location = new System.Drawing.Point(352, 4);
            this.rdbNein.Margin = new System.Windows.Forms.Padding(0);
            this.rdbNein.Name = "rdbNein";
            this.rdbNein.Size = new System.Drawing.Size(155, 22);
            this.rdbNein.TabIndex = 2;
            this.rdbNein.TabStop = true;
            this.rdbNein.Text = "nein";
            this.rdbNein.CheckedChanged += new System.EventHandler(this.rdbNein_CheckedChanged);
            // 
            // btnInfoWiederanlage
            // 
            this.btnInfoWiederanlage.BackColor = System.Drawing.Color.Red;
            this.btnInfoWiederanlage.ForeColor = System.Drawing.Color.Red;
            this.btnInfoWiederanlage.Location = new System.Drawing.Point(99, 225);
            this.btnInfoWiederanlage.Name = "btnInfoWiederanlage";
            this.btnInfoWiederanlage.Size = new System.Drawing.Size(22, 22);
            this.btnInfoWiederanlage.TabIndex = 333;
            this.btnInfoWiederanlage.TabStop = false;
            this.btnInfoWiederanlage.Tag = "infoButton";
            this.btnInfoWiederanlage.Click += new System.EventHandler(this.btnInfoWiederanlage_Click);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // VertragTORRAREL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.btnInfoWiederanlage);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.label13);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "VertragTORRAREL";
            this.Size = new System.Drawing.Size(775, 259);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deGeburtsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVorname)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTitel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtFirma)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAuszahlungssumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVertragsstandmitteilung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox4)).EndInit();
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deVertragsablaufdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVertragsnummer)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Infragistics.Win.Misc.UltraGroupBox groupBox4;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtTitel;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVorname;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deGeburtsdatum;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtOrt;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPLZ;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtStrasse;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFirma;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deVertragsstandmitteilung;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deVertragsablaufdatum;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtVertragsnummer;
        private Common_UI.Components.Input.CurrencyInput neAuszahlungssumme;
        private ExclamationMark exclamationMarkName;
        private ExclamationMark exclamationMarkVorname;
        private ExclamationMark exclamationMarkFirma;
        private ExclamationMark exclamationMarkVertragsnummer;
        private ExclamationMark exclamationMarkOrt;
        private ExclamationMark exclamationMarkPlz;
        private ExclamationMark exclamationMarkStrasse;
        private ExclamationMark exclamationMarkAuszahlungssumme;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private System.Windows.Forms.RadioButton rdbVI;
        private System.Windows.Forms.RadioButton rdbPA;
        private System.Windows.Forms.RadioButton rdbNein;
        private Common_UI.ButtonControls.InfoButton btnInfoWiederanlage;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
