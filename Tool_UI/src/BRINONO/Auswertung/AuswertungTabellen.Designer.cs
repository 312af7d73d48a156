namespace Tool_UI.BRINONO.Auswertung
{
    partial class AuswertungTabellen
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
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            this.chkSteuerlastImAlter = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersteuerndesEinkommen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkKrankenPflegeversicherung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersorgungsluecke = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkNettoversorgung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht3 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSchicht1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVersLueckeNachUmsetzung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiesterLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVAnsparphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkRiesterAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVLeistungsphase_DVPKPF = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkSteuerErsparnisEffekt = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkPrivateAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBasisrenteAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.flowLayoutPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.chkBAVAnsparphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBAVLeistungsphase_UKDZ = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkKapitalAnsparphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkKapitalLeistungsphase = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).BeginInit();
            this.grpAnalysenVorsorgeprodukte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).BeginInit();
            this.grpVersorgungsAlter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerlastImAlter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersteuerndesEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKrankenPflegeversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsluecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkNettoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersLueckeNachUmsetzung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnisEffekt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).BeginInit();
            this.flowLayoutPanel3.ClientArea.SuspendLayout();
            this.flowLayoutPanel3.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapitalAnsparphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapitalLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // grpAnalysenVorsorgeprodukte
            // 
            this.grpAnalysenVorsorgeprodukte.Controls.Add(this.flowLayoutPanel2);
            // 
            // grpVersorgungsAlter
            // 
            this.grpVersorgungsAlter.Controls.Add(this.flowLayoutPanel3);
            // 
            // chkSteuerlastImAlter
            // 
            this.chkSteuerlastImAlter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerlastImAlter.Location = new System.Drawing.Point(15, 165);
            this.chkSteuerlastImAlter.Name = "chkSteuerlastImAlter";
            this.chkSteuerlastImAlter.Size = new System.Drawing.Size(286, 19);
            this.chkSteuerlastImAlter.TabIndex = 15;
            this.chkSteuerlastImAlter.Text = "chkSteuerlastImAlter";
            // 
            // chkVersteuerndesEinkommen
            // 
            this.chkVersteuerndesEinkommen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersteuerndesEinkommen.Location = new System.Drawing.Point(15, 142);
            this.chkVersteuerndesEinkommen.Name = "chkVersteuerndesEinkommen";
            this.chkVersteuerndesEinkommen.Size = new System.Drawing.Size(286, 19);
            this.chkVersteuerndesEinkommen.TabIndex = 14;
            this.chkVersteuerndesEinkommen.Text = "chkVersteuerndesEinkommen";
            // 
            // chkKrankenPflegeversicherung
            // 
            this.chkKrankenPflegeversicherung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKrankenPflegeversicherung.Location = new System.Drawing.Point(15, 119);
            this.chkKrankenPflegeversicherung.Name = "chkKrankenPflegeversicherung";
            this.chkKrankenPflegeversicherung.Size = new System.Drawing.Size(286, 19);
            this.chkKrankenPflegeversicherung.TabIndex = 13;
            this.chkKrankenPflegeversicherung.Text = "chkKrankenPflegeversicherung";
            // 
            // chkVersorgungsluecke
            // 
            this.chkVersorgungsluecke.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersorgungsluecke.Location = new System.Drawing.Point(15, 96);
            this.chkVersorgungsluecke.Name = "chkVersorgungsluecke";
            this.chkVersorgungsluecke.Size = new System.Drawing.Size(286, 19);
            this.chkVersorgungsluecke.TabIndex = 12;
            this.chkVersorgungsluecke.Text = "chkVersorgungsluecke";
            // 
            // chkNettoversorgung
            // 
            this.chkNettoversorgung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkNettoversorgung.Location = new System.Drawing.Point(15, 73);
            this.chkNettoversorgung.Name = "chkNettoversorgung";
            this.chkNettoversorgung.Size = new System.Drawing.Size(286, 19);
            this.chkNettoversorgung.TabIndex = 11;
            this.chkNettoversorgung.Text = "chkNettoversorgung";
            // 
            // chkSchicht3
            // 
            this.chkSchicht3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht3.Location = new System.Drawing.Point(15, 50);
            this.chkSchicht3.Name = "chkSchicht3";
            this.chkSchicht3.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht3.TabIndex = 10;
            this.chkSchicht3.Text = "chkSchicht3";
            // 
            // chkSchicht2
            // 
            this.chkSchicht2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht2.Location = new System.Drawing.Point(15, 27);
            this.chkSchicht2.Name = "chkSchicht2";
            this.chkSchicht2.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht2.TabIndex = 9;
            this.chkSchicht2.Text = "chkSchicht2";
            // 
            // chkSchicht1
            // 
            this.chkSchicht1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSchicht1.Location = new System.Drawing.Point(15, 4);
            this.chkSchicht1.Name = "chkSchicht1";
            this.chkSchicht1.Size = new System.Drawing.Size(286, 19);
            this.chkSchicht1.TabIndex = 8;
            this.chkSchicht1.Text = "chkSchicht1";
            // 
            // chkVersLueckeNachUmsetzung
            // 
            this.chkVersLueckeNachUmsetzung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVersLueckeNachUmsetzung.Location = new System.Drawing.Point(15, 188);
            this.chkVersLueckeNachUmsetzung.Name = "chkVersLueckeNachUmsetzung";
            this.chkVersLueckeNachUmsetzung.Size = new System.Drawing.Size(286, 19);
            this.chkVersLueckeNachUmsetzung.TabIndex = 16;
            this.chkVersLueckeNachUmsetzung.Text = "chkVersLueckeNachUmsetzung";
            // 
            // chkRiesterLeistungsphase
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkRiesterLeistungsphase.Appearance = appearance1;
            this.chkRiesterLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterLeistungsphase.Location = new System.Drawing.Point(15, 188);
            this.chkRiesterLeistungsphase.Name = "chkRiesterLeistungsphase";
            this.chkRiesterLeistungsphase.Size = new System.Drawing.Size(306, 19);
            this.chkRiesterLeistungsphase.TabIndex = 21;
            this.chkRiesterLeistungsphase.Text = "chkRiesterLeistungsphase";
            // 
            // chkBAVAnsparphase_DVPKPF
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBAVAnsparphase_DVPKPF.Appearance = appearance2;
            this.chkBAVAnsparphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVAnsparphase_DVPKPF.Location = new System.Drawing.Point(15, 50);
            this.chkBAVAnsparphase_DVPKPF.Name = "chkBAVAnsparphase_DVPKPF";
            this.chkBAVAnsparphase_DVPKPF.Size = new System.Drawing.Size(306, 19);
            this.chkBAVAnsparphase_DVPKPF.TabIndex = 18;
            this.chkBAVAnsparphase_DVPKPF.Text = "chkBAVAnsparphase I";
            // 
            // chkRiesterAnsparphase
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkRiesterAnsparphase.Appearance = appearance3;
            this.chkRiesterAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterAnsparphase.Location = new System.Drawing.Point(15, 165);
            this.chkRiesterAnsparphase.Name = "chkRiesterAnsparphase";
            this.chkRiesterAnsparphase.Size = new System.Drawing.Size(306, 19);
            this.chkRiesterAnsparphase.TabIndex = 20;
            this.chkRiesterAnsparphase.Text = "chkRiesterAnsparphase";
            // 
            // chkBAVLeistungsphase_DVPKPF
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBAVLeistungsphase_DVPKPF.Appearance = appearance4;
            this.chkBAVLeistungsphase_DVPKPF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVLeistungsphase_DVPKPF.Location = new System.Drawing.Point(15, 73);
            this.chkBAVLeistungsphase_DVPKPF.Name = "chkBAVLeistungsphase_DVPKPF";
            this.chkBAVLeistungsphase_DVPKPF.Size = new System.Drawing.Size(306, 19);
            this.chkBAVLeistungsphase_DVPKPF.TabIndex = 19;
            this.chkBAVLeistungsphase_DVPKPF.Text = "chkBAVLeistungsphase I";
            // 
            // chkSteuerErsparnisEffekt
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkSteuerErsparnisEffekt.Appearance = appearance5;
            this.chkSteuerErsparnisEffekt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerErsparnisEffekt.Location = new System.Drawing.Point(15, 142);
            this.chkSteuerErsparnisEffekt.Name = "chkSteuerErsparnisEffekt";
            this.chkSteuerErsparnisEffekt.Size = new System.Drawing.Size(306, 19);
            this.chkSteuerErsparnisEffekt.TabIndex = 24;
            this.chkSteuerErsparnisEffekt.Text = "chkSteuerErsparnisEffekt";
            // 
            // chkPrivateLeistungsphase
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkPrivateLeistungsphase.Appearance = appearance6;
            this.chkPrivateLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateLeistungsphase.Location = new System.Drawing.Point(15, 234);
            this.chkPrivateLeistungsphase.Name = "chkPrivateLeistungsphase";
            this.chkPrivateLeistungsphase.Size = new System.Drawing.Size(306, 19);
            this.chkPrivateLeistungsphase.TabIndex = 23;
            this.chkPrivateLeistungsphase.Text = "chkPrivateLeistungsphase";
            // 
            // chkPrivateAnsparphase
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkPrivateAnsparphase.Appearance = appearance7;
            this.chkPrivateAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkPrivateAnsparphase.Location = new System.Drawing.Point(15, 211);
            this.chkPrivateAnsparphase.Name = "chkPrivateAnsparphase";
            this.chkPrivateAnsparphase.Size = new System.Drawing.Size(306, 19);
            this.chkPrivateAnsparphase.TabIndex = 22;
            this.chkPrivateAnsparphase.Text = "chkPrivateAnsparphase";
            // 
            // chkBasisrenteLeistungsphase
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBasisrenteLeistungsphase.Appearance = appearance8;
            this.chkBasisrenteLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteLeistungsphase.Location = new System.Drawing.Point(15, 27);
            this.chkBasisrenteLeistungsphase.Name = "chkBasisrenteLeistungsphase";
            this.chkBasisrenteLeistungsphase.Size = new System.Drawing.Size(306, 19);
            this.chkBasisrenteLeistungsphase.TabIndex = 17;
            this.chkBasisrenteLeistungsphase.Text = "chkBasisrenteLeistungsphase";
            // 
            // chkBasisrenteAnsparphase
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBasisrenteAnsparphase.Appearance = appearance9;
            this.chkBasisrenteAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBasisrenteAnsparphase.Location = new System.Drawing.Point(15, 4);
            this.chkBasisrenteAnsparphase.Name = "chkBasisrenteAnsparphase";
            this.chkBasisrenteAnsparphase.Size = new System.Drawing.Size(306, 19);
            this.chkBasisrenteAnsparphase.TabIndex = 16;
            this.chkBasisrenteAnsparphase.Text = "chkBasisrenteAnsparphase";
            // 
            // flowLayoutPanel3
            // 
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht1);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht2);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSchicht3);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkNettoversorgung);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersorgungsluecke);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkKrankenPflegeversicherung);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersteuerndesEinkommen);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkSteuerlastImAlter);
            this.flowLayoutPanel3.ClientArea.Controls.Add(this.chkVersLueckeNachUmsetzung);
            this.flowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel3.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel3.Name = "flowLayoutPanel3";
            this.flowLayoutPanel3.Padding = new System.Windows.Forms.Padding(20, 20, 0, 0);
            this.flowLayoutPanel3.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel3.TabIndex = 0;
            // 
            // flowLayoutPanel2
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBasisrenteLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_DVPKPF);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_DVPKPF);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVAnsparphase_UKDZ);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkBAVLeistungsphase_UKDZ);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkSteuerErsparnisEffekt);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkRiesterLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkPrivateLeistungsphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkKapitalAnsparphase);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.chkKapitalLeistungsphase);
            this.flowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel2.Location = new System.Drawing.Point(3, 16);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Padding = new System.Windows.Forms.Padding(20, 20, 0, 0);
            this.flowLayoutPanel2.Size = new System.Drawing.Size(350, 368);
            this.flowLayoutPanel2.TabIndex = 1;
            // 
            // chkBAVAnsparphase_UKDZ
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBAVAnsparphase_UKDZ.Appearance = appearance10;
            this.chkBAVAnsparphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVAnsparphase_UKDZ.Location = new System.Drawing.Point(15, 96);
            this.chkBAVAnsparphase_UKDZ.Name = "chkBAVAnsparphase_UKDZ";
            this.chkBAVAnsparphase_UKDZ.Size = new System.Drawing.Size(306, 19);
            this.chkBAVAnsparphase_UKDZ.TabIndex = 27;
            this.chkBAVAnsparphase_UKDZ.Text = "chkBAVAnsparphase II";
            // 
            // chkBAVLeistungsphase_UKDZ
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkBAVLeistungsphase_UKDZ.Appearance = appearance11;
            this.chkBAVLeistungsphase_UKDZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBAVLeistungsphase_UKDZ.Location = new System.Drawing.Point(15, 119);
            this.chkBAVLeistungsphase_UKDZ.Name = "chkBAVLeistungsphase_UKDZ";
            this.chkBAVLeistungsphase_UKDZ.Size = new System.Drawing.Size(306, 19);
            this.chkBAVLeistungsphase_UKDZ.TabIndex = 28;
            this.chkBAVLeistungsphase_UKDZ.Text = "chkBAVLeistungsphase II";
            // 
            // chkKapitalAnsparphase
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkKapitalAnsparphase.Appearance = appearance12;
            this.chkKapitalAnsparphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKapitalAnsparphase.Location = new System.Drawing.Point(15, 257);
            this.chkKapitalAnsparphase.Name = "chkKapitalAnsparphase";
            this.chkKapitalAnsparphase.Size = new System.Drawing.Size(306, 19);
            this.chkKapitalAnsparphase.TabIndex = 25;
            this.chkKapitalAnsparphase.Text = "chkKapitalAnsparphase";
            // 
            // chkKapitalLeistungsphase
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.chkKapitalLeistungsphase.Appearance = appearance13;
            this.chkKapitalLeistungsphase.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKapitalLeistungsphase.Location = new System.Drawing.Point(15, 280);
            this.chkKapitalLeistungsphase.Name = "chkKapitalLeistungsphase";
            this.chkKapitalLeistungsphase.Size = new System.Drawing.Size(306, 19);
            this.chkKapitalLeistungsphase.TabIndex = 26;
            this.chkKapitalLeistungsphase.Text = "chkKapitalLeistungsphase";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.Margins.Left = 10;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel3.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.Margins.Left = 10;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // AuswertungTabellen
            // 
            this.Name = "AuswertungTabellen";
            this.Size = new System.Drawing.Size(756, 482);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnalysenVorsorgeprodukte)).EndInit();
            this.grpAnalysenVorsorgeprodukte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpVersorgungsAlter)).EndInit();
            this.grpVersorgungsAlter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerlastImAlter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersteuerndesEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKrankenPflegeversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersorgungsluecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkNettoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSchicht1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVersLueckeNachUmsetzung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkSteuerErsparnisEffekt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPrivateAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBasisrenteAnsparphase)).EndInit();
            this.flowLayoutPanel3.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel3.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVAnsparphase_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBAVLeistungsphase_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapitalAnsparphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKapitalLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);

        }

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerlastImAlter;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVersteuerndesEinkommen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKrankenPflegeversicherung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVersorgungsluecke;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkNettoversorgung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSchicht3;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSchicht2;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSchicht1;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVersLueckeNachUmsetzung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVAnsparphase_DVPKPF;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterAnsparphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVLeistungsphase_DVPKPF;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerErsparnisEffekt;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPrivateAnsparphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrenteAnsparphase;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel3;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKapitalAnsparphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKapitalLeistungsphase;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVAnsparphase_UKDZ;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVLeistungsphase_UKDZ;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
    }
}
