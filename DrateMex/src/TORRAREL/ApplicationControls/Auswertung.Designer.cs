using System.Drawing;
namespace DrateMex.TORRAREL.ApplicationControls
{
    partial class Auswertung
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTabPageControl1_UltraTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabAngebot_UltraTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.grpDokumentePA = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.ctrlAuswertung_PA_3 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.ctrlAuswertung_PA_2 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.ctrlAuswertung_PA_1 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.uTabAngebot = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.lblFehler_PA = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblFehlerVI = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoOnline = new Common_UI.ButtonControls.InfoButton();
            this.infoGIR = new Common_UI.ButtonControls.InfoButton();
            this.pnlAusdruck = new Infragistics.Win.Misc.UltraPanel();
            this.grpAngebotProdukt_PA = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAntragstellerPA = new Infragistics.Win.Misc.UltraButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.btnAntrag_PA = new Infragistics.Win.Misc.UltraButton();
            this.cmdAngebotErstellen_PA = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangaben_PA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpAngebotProdukt_VI = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAntragstellerVI = new Infragistics.Win.Misc.UltraButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.btnAntrag_VI = new Infragistics.Win.Misc.UltraButton();
            this.cmdAngebotErstellen_VI = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangaben_VI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpHinweis = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblAll = new Infragistics.Win.Misc.UltraLabel();
            this.lblPolicenEmpfangsbescheinigung = new Infragistics.Win.Misc.UltraLabel();
            this.ctrlAuswertung_VI_3 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.lblDatenanreicherungsformular = new Infragistics.Win.Misc.UltraLabel();
            this.lblPostzustellungsvollmacht = new Infragistics.Win.Misc.UltraLabel();
            this.lblAuszahlungsanweisungen = new Infragistics.Win.Misc.UltraLabel();
            this.lblThemenuebersicht = new Infragistics.Win.Misc.UltraLabel();
            this.lblVertragsauskunft = new Infragistics.Win.Misc.UltraLabel();
            this.lblIdentitaetspruefung = new Infragistics.Win.Misc.UltraLabel();
            this.lblAuskunftsvollmacht = new Infragistics.Win.Misc.UltraLabel();
            this.lblAuszahlungsbescheid = new Infragistics.Win.Misc.UltraLabel();
            this.ctrlAuswertung_VI_2 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.ctrlAuswertung_VI_1 = new DrateMex.TORRAREL.CustomControls.ctrlAuswertung();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDokumentePA)).BeginInit();
            this.grpDokumentePA.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.uTabAngebot.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlAusdruck.ClientArea.SuspendLayout();
            this.pnlAusdruck.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAngebotProdukt_PA)).BeginInit();
            this.grpAngebotProdukt_PA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben_PA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAngebotProdukt_VI)).BeginInit();
            this.grpAngebotProdukt_VI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).BeginInit();
            this.grpHinweis.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // chkPersEinkommen
            // 
            this.chkPersEinkommen.Text = "Persönliche Daten";
            this.chkPersEinkommen.Visible = false;
            // 
            // chkDeckblatt
            // 
            this.chkDeckblatt.Visible = false;
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Location = new System.Drawing.Point(187, 376);
            this.btnDokumentAnsicht.Size = new System.Drawing.Size(167, 27);
            this.btnDokumentAnsicht.Text = "Dokumente Vertrag 1";
            this.btnDokumentAnsicht.Visible = false;
            // 
            // grpInhalte
            // 
            this.grpInhalte.Controls.Add(this.panel1);
            this.grpInhalte.Size = new System.Drawing.Size(758, 397);
            this.grpInhalte.Text = "Dokumente";
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.panel1, 0);
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Visible = false;
            // 
            // label6
            // 
            this.label6.Visible = false;
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.uTabAngebot);
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTabPageControl1_UltraTab.Key = "uTabDokuPA";
            ultraTabPageControl1_UltraTab.TabPage = this.ultraTabPageControl1;
            ultraTabPageControl1_UltraTab.Text = "Dokumente - Partner";
            uTabAngebot_UltraTab.Key = "uTabAngebot";
            uTabAngebot_UltraTab.TabPage = this.uTabAngebot;
            uTabAngebot_UltraTab.Text = "Angebot, Antrag und Produktinfos";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTabPageControl1_UltraTab,
            uTabAngebot_UltraTab});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.uTabAngebot, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.grpDokumentePA);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(775, 532);
            // 
            // grpDokumentePA
            // 
            this.grpDokumentePA.Controls.Add(this.panel2);
            this.grpDokumentePA.Location = new System.Drawing.Point(6, 6);
            this.grpDokumentePA.Name = "grpDokumentePA";
            this.grpDokumentePA.Size = new System.Drawing.Size(758, 397);
            this.grpDokumentePA.TabIndex = 46;
            this.grpDokumentePA.Text = "Dokumente";
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.label10);
            this.panel2.ClientArea.Controls.Add(this.label11);
            this.panel2.ClientArea.Controls.Add(this.ctrlAuswertung_PA_3);
            this.panel2.ClientArea.Controls.Add(this.label12);
            this.panel2.ClientArea.Controls.Add(this.label13);
            this.panel2.ClientArea.Controls.Add(this.label14);
            this.panel2.ClientArea.Controls.Add(this.label15);
            this.panel2.ClientArea.Controls.Add(this.label16);
            this.panel2.ClientArea.Controls.Add(this.label17);
            this.panel2.ClientArea.Controls.Add(this.label18);
            this.panel2.ClientArea.Controls.Add(this.label19);
            this.panel2.ClientArea.Controls.Add(this.ctrlAuswertung_PA_2);
            this.panel2.ClientArea.Controls.Add(this.ctrlAuswertung_PA_1);
            this.panel2.Location = new System.Drawing.Point(2, 19);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(752, 372);
            this.panel2.TabIndex = 45;
            this.panel2.Tag = "ignore";
            // 
            // label10
            // 
            this.label10.ForeColor = System.Drawing.Color.Black;
            this.label10.Location = new System.Drawing.Point(15, 16);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(249, 22);
            this.label10.TabIndex = 68;
            this.label10.Text = "alle Dokumente aus- / abwählen";
            // 
            // label11
            // 
            this.label11.ForeColor = System.Drawing.Color.Black;
            this.label11.Location = new System.Drawing.Point(15, 160);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(249, 22);
            this.label11.TabIndex = 67;
            this.label11.Text = "5. Policen-Empfangsbescheinigung";
            // 
            // ctrlAuswertung_PA_3
            // 
            this.ctrlAuswertung_PA_3.Location = new System.Drawing.Point(554, 16);
            this.ctrlAuswertung_PA_3.Name = "ctrlAuswertung_PA_3";
            this.ctrlAuswertung_PA_3.Size = new System.Drawing.Size(197, 335);
            this.ctrlAuswertung_PA_3.Style = null;
            this.ctrlAuswertung_PA_3.TabIndex = 71;
            // 
            // label12
            // 
            this.label12.ForeColor = System.Drawing.Color.Black;
            this.label12.Location = new System.Drawing.Point(15, 263);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(249, 22);
            this.label12.TabIndex = 66;
            this.label12.Text = "9. Datenanreicherungsformular";
            // 
            // label13
            // 
            this.label13.ForeColor = System.Drawing.Color.Black;
            this.label13.Location = new System.Drawing.Point(15, 237);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(249, 22);
            this.label13.TabIndex = 65;
            this.label13.Text = "8. Postzustellungsvollmacht";
            // 
            // label14
            // 
            this.label14.ForeColor = System.Drawing.Color.Black;
            this.label14.Location = new System.Drawing.Point(15, 211);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(249, 22);
            this.label14.TabIndex = 64;
            this.label14.Text = "7. Auszahlungsanweisung";
            // 
            // label15
            // 
            this.label15.ForeColor = System.Drawing.Color.Black;
            this.label15.Location = new System.Drawing.Point(15, 185);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(275, 22);
            this.label15.TabIndex = 63;
            this.label15.Text = "6. Einschätzung der Wirtschaftsinformationen";
            // 
            // label16
            // 
            this.label16.ForeColor = System.Drawing.Color.Black;
            this.label16.Location = new System.Drawing.Point(15, 56);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(249, 22);
            this.label16.TabIndex = 59;
            this.label16.Text = "1. Vertragsauskunft";
            // 
            // label17
            // 
            this.label17.ForeColor = System.Drawing.Color.Black;
            this.label17.Location = new System.Drawing.Point(15, 108);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(249, 22);
            this.label17.TabIndex = 62;
            this.label17.Text = "3. Identitätsprüfung";
            // 
            // label18
            // 
            this.label18.ForeColor = System.Drawing.Color.Black;
            this.label18.Location = new System.Drawing.Point(15, 82);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(249, 22);
            this.label18.TabIndex = 60;
            this.label18.Text = "2. Auskunftsvollmacht";
            // 
            // label19
            // 
            this.label19.ForeColor = System.Drawing.Color.Black;
            this.label19.Location = new System.Drawing.Point(15, 134);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(249, 22);
            this.label19.TabIndex = 61;
            this.label19.Text = "4. Auszahlungsbescheid";
            // 
            // ctrlAuswertung_PA_2
            // 
            this.ctrlAuswertung_PA_2.Location = new System.Drawing.Point(378, 16);
            this.ctrlAuswertung_PA_2.Name = "ctrlAuswertung_PA_2";
            this.ctrlAuswertung_PA_2.Size = new System.Drawing.Size(197, 335);
            this.ctrlAuswertung_PA_2.Style = null;
            this.ctrlAuswertung_PA_2.TabIndex = 70;
            // 
            // ctrlAuswertung_PA_1
            // 
            this.ctrlAuswertung_PA_1.Location = new System.Drawing.Point(200, 16);
            this.ctrlAuswertung_PA_1.Name = "ctrlAuswertung_PA_1";
            this.ctrlAuswertung_PA_1.Size = new System.Drawing.Size(179, 335);
            this.ctrlAuswertung_PA_1.Style = null;
            this.ctrlAuswertung_PA_1.TabIndex = 69;
            // 
            // uTabAngebot
            // 
            this.uTabAngebot.Controls.Add(this.lblFehler_PA);
            this.uTabAngebot.Controls.Add(this.flowLayoutPanel1);
            this.uTabAngebot.Controls.Add(this.pnlAusdruck);
            this.uTabAngebot.Controls.Add(this.grpHinweis);
            this.uTabAngebot.Location = new System.Drawing.Point(1, 23);
            this.uTabAngebot.Name = "uTabAngebot";
            this.uTabAngebot.Size = new System.Drawing.Size(775, 532);

            // 
            // lblFehler_PA
            // 
            this.lblFehler_PA.Location = new System.Drawing.Point(392, 251);
            this.lblFehler_PA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.lblFehler_PA.Name = "lblFehler_PA";
            this.lblFehler_PA.Size = new System.Drawing.Size(358, 70);
            this.lblFehler_PA.TabIndex = 89;
            this.lblFehler_PA.Tag = "labelWarningTop";
            this.lblFehler_PA.Text = "label20";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.lblFehlerVI);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.groupBox1);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(9, 251);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(373, 234);
            this.flowLayoutPanel1.TabIndex = 88;
            // 
            // lblFehlerVI
            // 
            this.lblFehlerVI.Location = new System.Drawing.Point(0, 4);
            this.lblFehlerVI.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.lblFehlerVI.Name = "lblFehlerVI";
            this.lblFehlerVI.Size = new System.Drawing.Size(358, 70);
            this.lblFehlerVI.TabIndex = 88;
            this.lblFehlerVI.Tag = "labelWarningTop";
            this.lblFehlerVI.Text = "label20";
            // 
            // groupBox1
            // 

            this.groupBox1.Controls.Add(this.infoOnline);
            this.groupBox1.Controls.Add(this.infoGIR);
            this.groupBox1.Location = new System.Drawing.Point(0, 78);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(358, 100);
            this.groupBox1.TabIndex = 87;
            this.groupBox1.Text = "Produktinformationen GARANTIE INVESTMENT RENTE";
            // 
            // infoOnline
            // 


            appearance9.BackColor = System.Drawing.Color.Red;
            appearance9.ForeColor = System.Drawing.Color.Red;
            this.infoOnline.Appearance = appearance9;
            this.infoOnline.BackColorInternal = System.Drawing.Color.White;
            this.infoOnline.ForeColor = System.Drawing.Color.Red;
            this.infoOnline.Location = new System.Drawing.Point(18, 59);
            this.infoOnline.Name = "infoOnline";
            this.infoOnline.Size = new System.Drawing.Size(164, 25);
            this.infoOnline.TabIndex = 315;
            this.infoOnline.TabStop = false;
            this.infoOnline.Tag = "infoButtonBig";
            this.infoOnline.Text = "Produktinfos online";
            this.infoOnline.Click += new System.EventHandler(this.infoOnline_Click);
            // 
            // infoGIR
            // 

            appearance10.BackColor = System.Drawing.Color.Red;
            appearance10.ForeColor = System.Drawing.Color.Red;
            this.infoGIR.Appearance = appearance10;
            this.infoGIR.BackColorInternal = System.Drawing.Color.White;
            this.infoGIR.ForeColor = System.Drawing.Color.Red;
            this.infoGIR.Location = new System.Drawing.Point(18, 28);
            this.infoGIR.Name = "infoGIR";
            this.infoGIR.Size = new System.Drawing.Size(164, 25);
            this.infoGIR.TabIndex = 314;
            this.infoGIR.TabStop = false;
            this.infoGIR.Tag = "infoButtonBig";
            this.infoGIR.Text = "Produktinfos";
            this.infoGIR.Click += new System.EventHandler(this.infoGIR_Click);
            // 
            // pnlAusdruck
            // 
            // 
            // pnlAusdruck.ClientArea
            // 
            this.pnlAusdruck.ClientArea.Controls.Add(this.grpAngebotProdukt_PA);
            this.pnlAusdruck.ClientArea.Controls.Add(this.grpAngebotProdukt_VI);
            this.pnlAusdruck.Location = new System.Drawing.Point(3, 3);
            this.pnlAusdruck.Name = "pnlAusdruck";
            this.pnlAusdruck.Size = new System.Drawing.Size(756, 240);
            this.pnlAusdruck.TabIndex = 85;
            // 
            // grpAngebotProdukt_PA
            // 
            this.grpAngebotProdukt_PA.Controls.Add(this.btnAntragstellerPA);
            this.grpAngebotProdukt_PA.Controls.Add(this.label7);
            this.grpAngebotProdukt_PA.Controls.Add(this.label9);
            this.grpAngebotProdukt_PA.Controls.Add(this.btnAntrag_PA);
            this.grpAngebotProdukt_PA.Controls.Add(this.cmdAngebotErstellen_PA);
            this.grpAngebotProdukt_PA.Controls.Add(this.chkVermittlerangaben_PA);
            this.grpAngebotProdukt_PA.Location = new System.Drawing.Point(389, 9);
            this.grpAngebotProdukt_PA.Name = "grpAngebotProdukt_PA";
            this.grpAngebotProdukt_PA.Size = new System.Drawing.Size(358, 227);
            this.grpAngebotProdukt_PA.TabIndex = 83;
            this.grpAngebotProdukt_PA.Text = "GARANTIE INVESTMENT RENTE - Partner";
            // 
            // btnAntragstellerPA
            // 

            this.btnAntragstellerPA.BackColorInternal = System.Drawing.Color.White;
            this.btnAntragstellerPA.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntragstellerPA.Location = new System.Drawing.Point(18, 110);
            this.btnAntragstellerPA.Name = "btnAntragstellerPA";
            this.btnAntragstellerPA.Size = new System.Drawing.Size(164, 27);
            this.btnAntragstellerPA.TabIndex = 89;
            this.btnAntragstellerPA.TabStop = false;
            this.btnAntragstellerPA.Tag = "buttonDefault";
            this.btnAntragstellerPA.Text = "Angaben Antragsteller";
            this.btnAntragstellerPA.Click += new System.EventHandler(this.btnAntragstellerPA_Click);
            // 
            // label7
            // 

            this.label7.Location = new System.Drawing.Point(16, 155);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(281, 22);
            this.label7.TabIndex = 86;
            this.label7.Tag = "labelBold";
            this.label7.Text = "Formulare online herunterladen:";
            // 
            // label9
            // 

            this.label9.Location = new System.Drawing.Point(16, 20);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(281, 22);
            this.label9.TabIndex = 85;
            this.label9.Tag = "labelBold";
            this.label9.Text = "Angebot erstellen:";
            // 
            // btnAntrag_PA
            // 

            this.btnAntrag_PA.BackColorInternal = System.Drawing.Color.White;
            this.btnAntrag_PA.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntrag_PA.Location = new System.Drawing.Point(18, 185);
            this.btnAntrag_PA.Name = "btnAntrag_PA";
            this.btnAntrag_PA.Size = new System.Drawing.Size(164, 27);
            this.btnAntrag_PA.TabIndex = 83;
            this.btnAntrag_PA.TabStop = false;
            this.btnAntrag_PA.Tag = "buttonDefault";
            this.btnAntrag_PA.Text = "Antragsunterlagen";
            this.btnAntrag_PA.Click += new System.EventHandler(this.btnAntrag_Click);
            // 
            // cmdAngebotErstellen_PA
            // 

            this.cmdAngebotErstellen_PA.BackColorInternal = System.Drawing.Color.White;
            this.cmdAngebotErstellen_PA.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.cmdAngebotErstellen_PA.Location = new System.Drawing.Point(187, 110);
            this.cmdAngebotErstellen_PA.Name = "cmdAngebotErstellen_PA";
            this.cmdAngebotErstellen_PA.Size = new System.Drawing.Size(164, 27);
            this.cmdAngebotErstellen_PA.TabIndex = 80;
            this.cmdAngebotErstellen_PA.TabStop = false;
            this.cmdAngebotErstellen_PA.Tag = "buttonDefault";
            this.cmdAngebotErstellen_PA.Text = "Angebot erstellen";
            this.cmdAngebotErstellen_PA.Click += new System.EventHandler(this.cmdAngebotErstellen_PA_Click);
            // 
            // chkVermittlerangaben_PA
            // 
            this.chkVermittlerangaben_PA.Checked = true;
            this.chkVermittlerangaben_PA.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangaben_PA.Location = new System.Drawing.Point(19, 50);
            this.chkVermittlerangaben_PA.Name = "chkVermittlerangaben_PA";
            this.chkVermittlerangaben_PA.Size = new System.Drawing.Size(278, 22);
            this.chkVermittlerangaben_PA.TabIndex = 75;
            this.chkVermittlerangaben_PA.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // grpAngebotProdukt_VI
            // 
            this.grpAngebotProdukt_VI.Controls.Add(this.btnAntragstellerVI);
            this.grpAngebotProdukt_VI.Controls.Add(this.label8);
            this.grpAngebotProdukt_VI.Controls.Add(this.label5);
            this.grpAngebotProdukt_VI.Controls.Add(this.btnAntrag_VI);
            this.grpAngebotProdukt_VI.Controls.Add(this.cmdAngebotErstellen_VI);
            this.grpAngebotProdukt_VI.Controls.Add(this.chkVermittlerangaben_VI);
            this.grpAngebotProdukt_VI.Location = new System.Drawing.Point(6, 9);
            this.grpAngebotProdukt_VI.Name = "grpAngebotProdukt_VI";
            this.grpAngebotProdukt_VI.Size = new System.Drawing.Size(358, 227);
            this.grpAngebotProdukt_VI.TabIndex = 82;
            this.grpAngebotProdukt_VI.Text = "GARANTIE INVESTMENT RENTE - Interessent";
            // 
            // btnAntragstellerVI
            // 


            this.btnAntragstellerVI.BackColorInternal = System.Drawing.Color.White;
            this.btnAntragstellerVI.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntragstellerVI.Location = new System.Drawing.Point(18, 110);
            this.btnAntragstellerVI.Name = "btnAntragstellerVI";
            this.btnAntragstellerVI.Size = new System.Drawing.Size(164, 27);
            this.btnAntragstellerVI.TabIndex = 88;
            this.btnAntragstellerVI.TabStop = false;
            this.btnAntragstellerVI.Tag = "buttonDefault";
            this.btnAntragstellerVI.Text = "Angaben Antragsteller";
            this.btnAntragstellerVI.Click += new System.EventHandler(this.btnAntragstellerVI_Click);
            // 
            // label8
            // 

            this.label8.Location = new System.Drawing.Point(16, 155);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(247, 22);
            this.label8.TabIndex = 86;
            this.label8.Tag = "labelBold";
            this.label8.Text = "Formulare online herunterladen:";
            // 
            // label5
            // 

            this.label5.Location = new System.Drawing.Point(16, 20);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(247, 22);
            this.label5.TabIndex = 85;
            this.label5.Tag = "labelBold";
            this.label5.Text = "Angebot erstellen:";
            // 
            // btnAntrag_VI
            // 

            this.btnAntrag_VI.BackColorInternal = System.Drawing.Color.White;
            this.btnAntrag_VI.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntrag_VI.Location = new System.Drawing.Point(18, 185);
            this.btnAntrag_VI.Name = "btnAntrag_VI";
            this.btnAntrag_VI.Size = new System.Drawing.Size(164, 27);
            this.btnAntrag_VI.TabIndex = 83;
            this.btnAntrag_VI.TabStop = false;
            this.btnAntrag_VI.Tag = "buttonDefault";
            this.btnAntrag_VI.Text = "Antragsunterlagen";
            this.btnAntrag_VI.Click += new System.EventHandler(this.btnAntrag_Click);
            // 
            // cmdAngebotErstellen_VI
            // 

            this.cmdAngebotErstellen_VI.BackColorInternal = System.Drawing.Color.White;
            this.cmdAngebotErstellen_VI.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.cmdAngebotErstellen_VI.Location = new System.Drawing.Point(187, 110);
            this.cmdAngebotErstellen_VI.Name = "cmdAngebotErstellen_VI";
            this.cmdAngebotErstellen_VI.Size = new System.Drawing.Size(164, 27);
            this.cmdAngebotErstellen_VI.TabIndex = 80;
            this.cmdAngebotErstellen_VI.TabStop = false;
            this.cmdAngebotErstellen_VI.Tag = "buttonDefault";
            this.cmdAngebotErstellen_VI.Text = "Angebot erstellen";
            this.cmdAngebotErstellen_VI.Click += new System.EventHandler(this.cmdAngebotErstellen_VI_Click);
            // 
            // chkVermittlerangaben_VI
            // 
            this.chkVermittlerangaben_VI.Checked = true;
            this.chkVermittlerangaben_VI.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangaben_VI.Location = new System.Drawing.Point(19, 50);
            this.chkVermittlerangaben_VI.Name = "chkVermittlerangaben_VI";
            this.chkVermittlerangaben_VI.Size = new System.Drawing.Size(244, 22);
            this.chkVermittlerangaben_VI.TabIndex = 75;
            this.chkVermittlerangaben_VI.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // grpHinweis
            // 
            this.grpHinweis.Controls.Add(this.label4);
            this.grpHinweis.Location = new System.Drawing.Point(3, 3);
            this.grpHinweis.Name = "grpHinweis";
            this.grpHinweis.Size = new System.Drawing.Size(379, 100);
            this.grpHinweis.TabIndex = 86;
            this.grpHinweis.Text = "Hinweis";
            // 
            // label4
            // 

            this.label4.Location = new System.Drawing.Point(15, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(346, 69);
            this.label4.TabIndex = 0;
            this.label4.Text = "Es wurde kein Produkt umgesetzt, ein Angebotsdruck ist nicht möglich.";
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.lblAll);
            this.panel1.ClientArea.Controls.Add(this.lblPolicenEmpfangsbescheinigung);
            this.panel1.ClientArea.Controls.Add(this.ctrlAuswertung_VI_3);
            this.panel1.ClientArea.Controls.Add(this.lblDatenanreicherungsformular);
            this.panel1.ClientArea.Controls.Add(this.lblPostzustellungsvollmacht);
            this.panel1.ClientArea.Controls.Add(this.lblAuszahlungsanweisungen);
            this.panel1.ClientArea.Controls.Add(this.lblThemenuebersicht);
            this.panel1.ClientArea.Controls.Add(this.lblVertragsauskunft);
            this.panel1.ClientArea.Controls.Add(this.lblIdentitaetspruefung);
            this.panel1.ClientArea.Controls.Add(this.lblAuskunftsvollmacht);
            this.panel1.ClientArea.Controls.Add(this.lblAuszahlungsbescheid);
            this.panel1.ClientArea.Controls.Add(this.ctrlAuswertung_VI_2);
            this.panel1.ClientArea.Controls.Add(this.ctrlAuswertung_VI_1);
            this.panel1.Location = new System.Drawing.Point(2, 19);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(752, 372);
            this.panel1.TabIndex = 44;
            this.panel1.Tag = "ignore";
            // 
            // lblAll
            // 
            this.lblAll.ForeColor = System.Drawing.Color.Black;
            this.lblAll.Location = new System.Drawing.Point(15, 16);
            this.lblAll.Name = "lblAll";
            this.lblAll.Size = new System.Drawing.Size(245, 22);
            this.lblAll.TabIndex = 68;
            this.lblAll.Text = "alle Dokumente aus- / abwählen";
            // 
            // lblPolicenEmpfangsbescheinigung
            // 
            this.lblPolicenEmpfangsbescheinigung.ForeColor = System.Drawing.Color.Black;
            this.lblPolicenEmpfangsbescheinigung.Location = new System.Drawing.Point(15, 160);
            this.lblPolicenEmpfangsbescheinigung.Name = "lblPolicenEmpfangsbescheinigung";
            this.lblPolicenEmpfangsbescheinigung.Size = new System.Drawing.Size(249, 22);
            this.lblPolicenEmpfangsbescheinigung.TabIndex = 67;
            this.lblPolicenEmpfangsbescheinigung.Text = "5. Policen-Empfangsbescheinigung";
            // 
            // ctrlAuswertung_VI_3
            // 
            this.ctrlAuswertung_VI_3.Location = new System.Drawing.Point(554, 16);
            this.ctrlAuswertung_VI_3.Name = "ctrlAuswertung_VI_3";
            this.ctrlAuswertung_VI_3.Size = new System.Drawing.Size(197, 334);
            this.ctrlAuswertung_VI_3.Style = null;
            this.ctrlAuswertung_VI_3.TabIndex = 71;
            // 
            // lblDatenanreicherungsformular
            // 
            this.lblDatenanreicherungsformular.ForeColor = System.Drawing.Color.Black;
            this.lblDatenanreicherungsformular.Location = new System.Drawing.Point(15, 263);
            this.lblDatenanreicherungsformular.Name = "lblDatenanreicherungsformular";
            this.lblDatenanreicherungsformular.Size = new System.Drawing.Size(249, 22);
            this.lblDatenanreicherungsformular.TabIndex = 66;
            this.lblDatenanreicherungsformular.Text = "9. Datenanreicherungsformular";
            // 
            // lblPostzustellungsvollmacht
            // 
            this.lblPostzustellungsvollmacht.ForeColor = System.Drawing.Color.Black;
            this.lblPostzustellungsvollmacht.Location = new System.Drawing.Point(15, 237);
            this.lblPostzustellungsvollmacht.Name = "lblPostzustellungsvollmacht";
            this.lblPostzustellungsvollmacht.Size = new System.Drawing.Size(249, 22);
            this.lblPostzustellungsvollmacht.TabIndex = 65;
            this.lblPostzustellungsvollmacht.Text = "8. Postzustellungsvollmacht";
            // 
            // lblAuszahlungsanweisungen
            // 
            this.lblAuszahlungsanweisungen.ForeColor = System.Drawing.Color.Black;
            this.lblAuszahlungsanweisungen.Location = new System.Drawing.Point(15, 211);
            this.lblAuszahlungsanweisungen.Name = "lblAuszahlungsanweisungen";
            this.lblAuszahlungsanweisungen.Size = new System.Drawing.Size(249, 22);
            this.lblAuszahlungsanweisungen.TabIndex = 64;
            this.lblAuszahlungsanweisungen.Text = "7. Auszahlungsanweisung";
            // 
            // lblThemenuebersicht
            // 
            this.lblThemenuebersicht.ForeColor = System.Drawing.Color.Black;
            this.lblThemenuebersicht.Location = new System.Drawing.Point(15, 185);
            this.lblThemenuebersicht.Name = "lblThemenuebersicht";
            this.lblThemenuebersicht.Size = new System.Drawing.Size(275, 22);
            this.lblThemenuebersicht.TabIndex = 63;
            this.lblThemenuebersicht.Text = "6. Einschätzung der Wirtschaftsinformationen";
            // 
            // lblVertragsauskunft
            // 
            this.lblVertragsauskunft.ForeColor = System.Drawing.Color.Black;
            this.lblVertragsauskunft.Location = new System.Drawing.Point(15, 56);
            this.lblVertragsauskunft.Name = "lblVertragsauskunft";
            this.lblVertragsauskunft.Size = new System.Drawing.Size(249, 22);
            this.lblVertragsauskunft.TabIndex = 59;
            this.lblVertragsauskunft.Text = "1. Vertragsauskunft";
            // 
            // lblIdentitaetspruefung
            // 
            this.lblIdentitaetspruefung.ForeColor = System.Drawing.Color.Black;
            this.lblIdentitaetspruefung.Location = new System.Drawing.Point(15, 108);
            this.lblIdentitaetspruefung.Name = "lblIdentitaetspruefung";
            this.lblIdentitaetspruefung.Size = new System.Drawing.Size(249, 22);
            this.lblIdentitaetspruefung.TabIndex = 62;
            this.lblIdentitaetspruefung.Text = "3. Identitätsprüfung";
            // 
            // lblAuskunftsvollmacht
            // 
            this.lblAuskunftsvollmacht.ForeColor = System.Drawing.Color.Black;
            this.lblAuskunftsvollmacht.Location = new System.Drawing.Point(15, 82);
            this.lblAuskunftsvollmacht.Name = "lblAuskunftsvollmacht";
            this.lblAuskunftsvollmacht.Size = new System.Drawing.Size(249, 22);
            this.lblAuskunftsvollmacht.TabIndex = 60;
            this.lblAuskunftsvollmacht.Text = "2. Auskunftsvollmacht";
            // 
            // lblAuszahlungsbescheid
            // 
            this.lblAuszahlungsbescheid.ForeColor = System.Drawing.Color.Black;
            this.lblAuszahlungsbescheid.Location = new System.Drawing.Point(15, 134);
            this.lblAuszahlungsbescheid.Name = "lblAuszahlungsbescheid";
            this.lblAuszahlungsbescheid.Size = new System.Drawing.Size(249, 22);
            this.lblAuszahlungsbescheid.TabIndex = 61;
            this.lblAuszahlungsbescheid.Text = "4. Auszahlungsbescheid";
            // 
            // ctrlAuswertung_VI_2
            // 
            this.ctrlAuswertung_VI_2.Location = new System.Drawing.Point(378, 16);
            this.ctrlAuswertung_VI_2.Name = "ctrlAuswertung_VI_2";
            this.ctrlAuswertung_VI_2.Size = new System.Drawing.Size(197, 334);
            this.ctrlAuswertung_VI_2.Style = null;
            this.ctrlAuswertung_VI_2.TabIndex = 70;
            // 
            // ctrlAuswertung_VI_1
            // 
            this.ctrlAuswertung_VI_1.Location = new System.Drawing.Point(200, 16);
            this.ctrlAuswertung_VI_1.Name = "ctrlAuswertung_VI_1";
            this.ctrlAuswertung_VI_1.Size = new System.Drawing.Size(179, 334);
            this.ctrlAuswertung_VI_1.Style = null;
            this.ctrlAuswertung_VI_1.TabIndex = 69;
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.chkHinweis);
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grpInformation.Location = new System.Drawing.Point(390, 6);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 99);
            this.grpInformation.TabIndex = 67;
            this.grpInformation.Text = "Informationen und Hinweise";
            this.grpInformation.Visible = false;
            // 
            // chkHinweis
            // 
            this.chkHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkHinweis.Checked = true;
            this.chkHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkHinweis.Location = new System.Drawing.Point(23, 29);
            this.chkHinweis.Name = "chkHinweis";
            this.chkHinweis.Size = new System.Drawing.Size(296, 19);
            this.chkHinweis.TabIndex = 45;
            this.chkHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(247, 54);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(27, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 43;
            this.label3.Text = "Analyse vom";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDokumentePA)).EndInit();
            this.grpDokumentePA.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.uTabAngebot.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.pnlAusdruck.ClientArea.ResumeLayout(false);
            this.pnlAusdruck.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAngebotProdukt_PA)).EndInit();
            this.grpAngebotProdukt_PA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben_PA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAngebotProdukt_VI)).EndInit();
            this.grpAngebotProdukt_VI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangaben_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpHinweis)).EndInit();
            this.grpHinweis.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkHinweis;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabAngebot;
        private Infragistics.Win.Misc.UltraPanel pnlAusdruck;
        private Infragistics.Win.Misc.UltraGroupBox grpAngebotProdukt_VI;
        private Infragistics.Win.Misc.UltraButton btnAntrag_VI;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellen_VI;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangaben_VI;
        private Infragistics.Win.Misc.UltraGroupBox grpHinweis;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraGroupBox grpAngebotProdukt_PA;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraButton btnAntrag_PA;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellen_PA;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangaben_PA;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraGroupBox grpDokumentePA;
        private Infragistics.Win.Misc.UltraLabel lblPolicenEmpfangsbescheinigung;
        private Infragistics.Win.Misc.UltraLabel lblDatenanreicherungsformular;
        private Infragistics.Win.Misc.UltraLabel lblPostzustellungsvollmacht;
        private Infragistics.Win.Misc.UltraLabel lblAuszahlungsanweisungen;
        private Infragistics.Win.Misc.UltraLabel lblThemenuebersicht;
        private Infragistics.Win.Misc.UltraLabel lblVertragsauskunft;
        private Infragistics.Win.Misc.UltraLabel lblIdentitaetspruefung;
        private Infragistics.Win.Misc.UltraLabel lblAuskunftsvollmacht;
        private Infragistics.Win.Misc.UltraLabel lblAuszahlungsbescheid;
        private Infragistics.Win.Misc.UltraLabel lblAll;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_VI_1;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_VI_2;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_VI_3;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label11;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_PA_3;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Infragistics.Win.Misc.UltraLabel label19;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_PA_2;
        private DrateMex.TORRAREL.CustomControls.ctrlAuswertung ctrlAuswertung_PA_1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Common_UI.ButtonControls.InfoButton infoOnline;
        private Common_UI.ButtonControls.InfoButton infoGIR;
        private Infragistics.Win.Misc.UltraLabel lblFehler_PA;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraLabel lblFehlerVI;
        private Infragistics.Win.Misc.UltraButton btnAntragstellerPA;
        private Infragistics.Win.Misc.UltraButton btnAntragstellerVI;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
