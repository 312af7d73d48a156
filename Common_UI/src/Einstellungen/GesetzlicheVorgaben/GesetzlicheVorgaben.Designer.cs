namespace Common_UI.Einstellungen.GesetzlicheVorgaben
{
    partial class GesetzlicheVorgaben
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter6 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter7 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter8 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            this.neZusatzbeitragGKV = new Common_UI.Components.Input.PercentageInput();
            this.neZuschlagPflegeversicherungKinderlos = new Common_UI.Components.Input.PercentageInput();
            this.Label59 = new Infragistics.Win.Misc.UltraLabel();
            this.Label60 = new Infragistics.Win.Misc.UltraLabel();
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest = new Common_UI.Components.Input.CurrencyInput();
            this.neRegelsatzPflegeversicherung = new Common_UI.Components.Input.PercentageInput();
            this.neBeitragssatzArbeitslosenversicherung = new Common_UI.Components.Input.PercentageInput();
            this.Label15 = new Infragistics.Win.Misc.UltraLabel();
            this.lblPflegeversicherung = new Infragistics.Win.Misc.UltraLabel();
            this.Label9 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBeitragSozialversicherung = new Infragistics.Win.Misc.UltraGroupBox();
            this.neBeitragssatzKnappschaft = new Common_UI.Components.Input.PercentageInput();
            this.naErmaessigterBeitragsatzGKV = new Common_UI.Components.Input.PercentageInput();
            this.neAllgemeinerBeitragssatzGKV = new Common_UI.Components.Input.PercentageInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragssatzGRV = new Common_UI.Components.Input.PercentageInput();
            this.igrpBBGSozialversicherung = new Infragistics.Win.Misc.UltraGroupBox();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.neBezugsgroesseGKV_West = new Common_UI.Components.Input.CurrencyInput();
            this.neaktuelleBBG_GRV_Knappschaft_Ost = new Common_UI.Components.Input.CurrencyInput();
            this.neaktuelleBBG_GRV_Knappschaft_West = new Common_UI.Components.Input.CurrencyInput();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailInfoBBGOst = new Common_UI.ButtonControls.InfoButton();
            this.btnDetailInfoBBG = new Common_UI.ButtonControls.InfoButton();
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest = new Common_UI.Components.Input.CurrencyInput();
            this.neAngenommeSteigerungBBG_GRV_Ost = new Common_UI.Components.Input.CurrencyInput();
            this.neAngenommeSteigerungBBG_GRV_West = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.Label5 = new Infragistics.Win.Misc.UltraLabel();
            this.Label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neaktuelleBBG_GRV_Ost = new Common_UI.Components.Input.CurrencyInput();
            this.neaktuelleBBG_GRV_West = new Common_UI.Components.Input.CurrencyInput();
            this.Label13 = new Infragistics.Win.Misc.UltraLabel();
            this.grpKernParameterGRV = new Infragistics.Win.Misc.UltraGroupBox();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.neUmrechnungswert = new Common_UI.Components.Input.DecimalInput();
            this.neAktuellerRentenwertOst = new Common_UI.Components.Input.CurrencyInput();
            this.neAktuellerRentenwertWest = new Common_UI.Components.Input.CurrencyInput();
            this.neDurchschnittsbruttoentgelt = new Common_UI.Components.Input.CurrencyInput();
            this.Label14 = new Infragistics.Win.Misc.UltraLabel();
            this.Label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.neSteigerungBezugsgroesseGKV_West = new Common_UI.Components.Input.CurrencyInput();
            ((System.ComponentModel.ISupportInitialize)(this.neZusatzbeitragGKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZuschlagPflegeversicherungKinderlos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_gesetzlicheKrankenversicherungWest)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRegelsatzPflegeversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzArbeitslosenversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragSozialversicherung)).BeginInit();
            this.grpBeitragSozialversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzKnappschaft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErmaessigterBeitragsatzGKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAllgemeinerBeitragssatzGKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzGRV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.igrpBBGSozialversicherung)).BeginInit();
            this.igrpBBGSozialversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBezugsgroesseGKV_West)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Knappschaft_Ost)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Knappschaft_West)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_GRV_Ost)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_GRV_West)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Ost)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_West)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKernParameterGRV)).BeginInit();
            this.grpKernParameterGRV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neUmrechnungswert)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerRentenwertOst)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerRentenwertWest)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittsbruttoentgelt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteigerungBezugsgroesseGKV_West)).BeginInit();
            this.SuspendLayout();
            // 
            // neZusatzbeitragGKV
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZusatzbeitragGKV.Appearance = appearance1;
            this.neZusatzbeitragGKV.AutoSize = false;
            this.neZusatzbeitragGKV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neZusatzbeitragGKV.DataFilter = percentageDataFilter1;
            this.neZusatzbeitragGKV.Location = new System.Drawing.Point(409, 118);
            this.neZusatzbeitragGKV.MaskInput = "nnn.nn\\%";
            this.neZusatzbeitragGKV.MaxValue = 100;
            this.neZusatzbeitragGKV.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZusatzbeitragGKV.Name = "neZusatzbeitragGKV";
            this.neZusatzbeitragGKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neZusatzbeitragGKV.PromptChar = ' ';
            this.neZusatzbeitragGKV.ReadOnly = true;
            this.neZusatzbeitragGKV.Size = new System.Drawing.Size(80, 21);
            this.neZusatzbeitragGKV.TabIndex = 4;
            this.neZusatzbeitragGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZusatzbeitragGKV.TabStop = false;
            // 
            // neZuschlagPflegeversicherungKinderlos
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZuschlagPflegeversicherungKinderlos.Appearance = appearance2;
            this.neZuschlagPflegeversicherungKinderlos.AutoSize = false;
            this.neZuschlagPflegeversicherungKinderlos.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neZuschlagPflegeversicherungKinderlos.DataFilter = percentageDataFilter2;
            this.neZuschlagPflegeversicherungKinderlos.Location = new System.Drawing.Point(409, 196);
            this.neZuschlagPflegeversicherungKinderlos.MaskInput = "nnn.nn\\%";
            this.neZuschlagPflegeversicherungKinderlos.MaxValue = 100;
            this.neZuschlagPflegeversicherungKinderlos.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZuschlagPflegeversicherungKinderlos.Name = "neZuschlagPflegeversicherungKinderlos";
            this.neZuschlagPflegeversicherungKinderlos.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neZuschlagPflegeversicherungKinderlos.PromptChar = ' ';
            this.neZuschlagPflegeversicherungKinderlos.ReadOnly = true;
            this.neZuschlagPflegeversicherungKinderlos.Size = new System.Drawing.Size(80, 21);
            this.neZuschlagPflegeversicherungKinderlos.TabIndex = 6;
            this.neZuschlagPflegeversicherungKinderlos.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZuschlagPflegeversicherungKinderlos.TabStop = false;
            // 
            // Label59
            // 
            this.Label59.Location = new System.Drawing.Point(41, 118);
            this.Label59.Name = "Label59";
            this.Label59.Size = new System.Drawing.Size(304, 22);
            this.Label59.TabIndex = 5;
            this.Label59.Text = "Durchschnittlicher Zusatzbeitrag";
            // 
            // Label60
            // 
            this.Label60.Location = new System.Drawing.Point(41, 196);
            this.Label60.Name = "Label60";
            this.Label60.Size = new System.Drawing.Size(304, 22);
            this.Label60.TabIndex = 10;
            this.Label60.Text = "Zuschlag für Kinderlose";
            // 
            // neaktuelleBBG_gesetzlicheKrankenversicherungWest
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.Appearance = appearance3;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.AutoSize = false;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.Location = new System.Drawing.Point(409, 110);
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.Name = "neaktuelleBBG_gesetzlicheKrankenversicherungWest";
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.PromptChar = ' ';
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.ReadOnly = true;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.Size = new System.Drawing.Size(80, 21);
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.TabIndex = 11;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neaktuelleBBG_gesetzlicheKrankenversicherungWest.TabStop = false;
            // 
            // neRegelsatzPflegeversicherung
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRegelsatzPflegeversicherung.Appearance = appearance4;
            this.neRegelsatzPflegeversicherung.AutoSize = false;
            this.neRegelsatzPflegeversicherung.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neRegelsatzPflegeversicherung.DataFilter = percentageDataFilter3;
            this.neRegelsatzPflegeversicherung.Location = new System.Drawing.Point(409, 170);
            this.neRegelsatzPflegeversicherung.MaskInput = "nnn.nn\\%";
            this.neRegelsatzPflegeversicherung.MaxValue = 100;
            this.neRegelsatzPflegeversicherung.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neRegelsatzPflegeversicherung.Name = "neRegelsatzPflegeversicherung";
            this.neRegelsatzPflegeversicherung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRegelsatzPflegeversicherung.PromptChar = ' ';
            this.neRegelsatzPflegeversicherung.ReadOnly = true;
            this.neRegelsatzPflegeversicherung.Size = new System.Drawing.Size(80, 21);
            this.neRegelsatzPflegeversicherung.TabIndex = 5;
            this.neRegelsatzPflegeversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRegelsatzPflegeversicherung.TabStop = false;
            // 
            // neBeitragssatzArbeitslosenversicherung
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragssatzArbeitslosenversicherung.Appearance = appearance5;
            this.neBeitragssatzArbeitslosenversicherung.AutoSize = false;
            this.neBeitragssatzArbeitslosenversicherung.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neBeitragssatzArbeitslosenversicherung.DataFilter = percentageDataFilter4;
            this.neBeitragssatzArbeitslosenversicherung.Location = new System.Drawing.Point(409, 46);
            this.neBeitragssatzArbeitslosenversicherung.MaskInput = "nnn.nn\\%";
            this.neBeitragssatzArbeitslosenversicherung.MaxValue = 100;
            this.neBeitragssatzArbeitslosenversicherung.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neBeitragssatzArbeitslosenversicherung.Name = "neBeitragssatzArbeitslosenversicherung";
            this.neBeitragssatzArbeitslosenversicherung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBeitragssatzArbeitslosenversicherung.PromptChar = ' ';
            this.neBeitragssatzArbeitslosenversicherung.ReadOnly = true;
            this.neBeitragssatzArbeitslosenversicherung.Size = new System.Drawing.Size(80, 21);
            this.neBeitragssatzArbeitslosenversicherung.TabIndex = 2;
            this.neBeitragssatzArbeitslosenversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragssatzArbeitslosenversicherung.TabStop = false;
            // 
            // Label15
            // 
            this.Label15.Location = new System.Drawing.Point(17, 110);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(353, 22);
            this.Label15.TabIndex = 8;
            this.Label15.Text = "Aktuelle BBG zur gesetzlichen Krankenversicherung pro Jahr";
            // 
            // lblPflegeversicherung
            // 
            this.lblPflegeversicherung.Location = new System.Drawing.Point(41, 170);
            this.lblPflegeversicherung.Name = "lblPflegeversicherung";
            this.lblPflegeversicherung.Size = new System.Drawing.Size(304, 22);
            this.lblPflegeversicherung.TabIndex = 8;
            this.lblPflegeversicherung.Text = "Allgemeiner Beitragssatz";
            // 
            // Label9
            // 
            this.Label9.Location = new System.Drawing.Point(17, 46);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(328, 22);
            this.Label9.TabIndex = 2;
            this.Label9.Text = "Gesetzliche Arbeitslosenversicherung";
            // 
            // grpBeitragSozialversicherung
            // 
            this.grpBeitragSozialversicherung.Controls.Add(this.neBeitragssatzKnappschaft);
            this.grpBeitragSozialversicherung.Controls.Add(this.naErmaessigterBeitragsatzGKV);
            this.grpBeitragSozialversicherung.Controls.Add(this.neAllgemeinerBeitragssatzGKV);
            this.grpBeitragSozialversicherung.Controls.Add(this.label16);
            this.grpBeitragSozialversicherung.Controls.Add(this.label3);
            this.grpBeitragSozialversicherung.Controls.Add(this.label2);
            this.grpBeitragSozialversicherung.Controls.Add(this.neZuschlagPflegeversicherungKinderlos);
            this.grpBeitragSozialversicherung.Controls.Add(this.Label60);
            this.grpBeitragSozialversicherung.Controls.Add(this.label1);
            this.grpBeitragSozialversicherung.Controls.Add(this.neBeitragssatzGRV);
            this.grpBeitragSozialversicherung.Controls.Add(this.neRegelsatzPflegeversicherung);
            this.grpBeitragSozialversicherung.Controls.Add(this.lblPflegeversicherung);
            this.grpBeitragSozialversicherung.Controls.Add(this.Label9);
            this.grpBeitragSozialversicherung.Controls.Add(this.neZusatzbeitragGKV);
            this.grpBeitragSozialversicherung.Controls.Add(this.Label59);
            this.grpBeitragSozialversicherung.Controls.Add(this.neBeitragssatzArbeitslosenversicherung);
            this.grpBeitragSozialversicherung.Location = new System.Drawing.Point(5, -1);
            this.grpBeitragSozialversicherung.Name = "grpBeitragSozialversicherung";
            this.grpBeitragSozialversicherung.Size = new System.Drawing.Size(684, 222);
            this.grpBeitragSozialversicherung.TabIndex = 0;
            this.grpBeitragSozialversicherung.Text = "Beitragssätze zur Sozialversicherung";
            // 
            // neBeitragssatzKnappschaft
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragssatzKnappschaft.Appearance = appearance6;
            this.neBeitragssatzKnappschaft.AutoSize = false;
            this.neBeitragssatzKnappschaft.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neBeitragssatzKnappschaft.DataFilter = percentageDataFilter5;
            this.neBeitragssatzKnappschaft.Location = new System.Drawing.Point(525, 20);
            this.neBeitragssatzKnappschaft.MaskInput = "nnn.nn\\%";
            this.neBeitragssatzKnappschaft.MaxValue = 100;
            this.neBeitragssatzKnappschaft.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neBeitragssatzKnappschaft.Name = "neBeitragssatzKnappschaft";
            this.neBeitragssatzKnappschaft.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBeitragssatzKnappschaft.PromptChar = ' ';
            this.neBeitragssatzKnappschaft.ReadOnly = true;
            this.neBeitragssatzKnappschaft.Size = new System.Drawing.Size(80, 21);
            this.neBeitragssatzKnappschaft.TabIndex = 15;
            this.neBeitragssatzKnappschaft.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragssatzKnappschaft.TabStop = false;
            // 
            // naErmaessigterBeitragsatzGKV
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naErmaessigterBeitragsatzGKV.Appearance = appearance7;
            this.naErmaessigterBeitragsatzGKV.AutoSize = false;
            this.naErmaessigterBeitragsatzGKV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naErmaessigterBeitragsatzGKV.DataFilter = percentageDataFilter6;
            this.naErmaessigterBeitragsatzGKV.Location = new System.Drawing.Point(525, 92);
            this.naErmaessigterBeitragsatzGKV.MaskInput = "nnn.nn\\%";
            this.naErmaessigterBeitragsatzGKV.MaxValue = 100;
            this.naErmaessigterBeitragsatzGKV.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.naErmaessigterBeitragsatzGKV.Name = "naErmaessigterBeitragsatzGKV";
            this.naErmaessigterBeitragsatzGKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naErmaessigterBeitragsatzGKV.PromptChar = ' ';
            this.naErmaessigterBeitragsatzGKV.ReadOnly = true;
            this.naErmaessigterBeitragsatzGKV.Size = new System.Drawing.Size(80, 21);
            this.naErmaessigterBeitragsatzGKV.TabIndex = 13;
            this.naErmaessigterBeitragsatzGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naErmaessigterBeitragsatzGKV.TabStop = false;
            // 
            // neAllgemeinerBeitragssatzGKV
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAllgemeinerBeitragssatzGKV.Appearance = appearance8;
            this.neAllgemeinerBeitragssatzGKV.AutoSize = false;
            this.neAllgemeinerBeitragssatzGKV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neAllgemeinerBeitragssatzGKV.DataFilter = percentageDataFilter7;
            this.neAllgemeinerBeitragssatzGKV.Location = new System.Drawing.Point(409, 92);
            this.neAllgemeinerBeitragssatzGKV.MaskInput = "nnn.nn\\%";
            this.neAllgemeinerBeitragssatzGKV.MaxValue = 100;
            this.neAllgemeinerBeitragssatzGKV.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAllgemeinerBeitragssatzGKV.Name = "neAllgemeinerBeitragssatzGKV";
            this.neAllgemeinerBeitragssatzGKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAllgemeinerBeitragssatzGKV.PromptChar = ' ';
            this.neAllgemeinerBeitragssatzGKV.ReadOnly = true;
            this.neAllgemeinerBeitragssatzGKV.Size = new System.Drawing.Size(80, 21);
            this.neAllgemeinerBeitragssatzGKV.TabIndex = 3;
            this.neAllgemeinerBeitragssatzGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAllgemeinerBeitragssatzGKV.TabStop = false;
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(41, 92);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(304, 22);
            this.label16.TabIndex = 12;
            this.label16.Text = "Allgemeiner / ermäßigter Beitragssatz";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(17, 148);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(328, 22);
            this.label3.TabIndex = 7;
            this.label3.Text = "Gesetzliche Pflegeversicherung";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(17, 70);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(328, 22);
            this.label2.TabIndex = 4;
            this.label2.Text = "Gesetzliche Krankenversicherung";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(17, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(353, 22);
            this.label1.TabIndex = 0;
            this.label1.Text = "Gesetzliche Rentenversicherung / Knappschaft";
            // 
            // neBeitragssatzGRV
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragssatzGRV.Appearance = appearance9;
            this.neBeitragssatzGRV.AutoSize = false;
            this.neBeitragssatzGRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neBeitragssatzGRV.DataFilter = percentageDataFilter8;
            this.neBeitragssatzGRV.Location = new System.Drawing.Point(409, 20);
            this.neBeitragssatzGRV.MaskInput = "nnn.nn\\%";
            this.neBeitragssatzGRV.MaxValue = 100;
            this.neBeitragssatzGRV.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neBeitragssatzGRV.Name = "neBeitragssatzGRV";
            this.neBeitragssatzGRV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBeitragssatzGRV.PromptChar = ' ';
            this.neBeitragssatzGRV.ReadOnly = true;
            this.neBeitragssatzGRV.Size = new System.Drawing.Size(80, 21);
            this.neBeitragssatzGRV.TabIndex = 1;
            this.neBeitragssatzGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragssatzGRV.TabStop = false;
            // 
            // igrpBBGSozialversicherung
            // 
            this.igrpBBGSozialversicherung.Controls.Add(this.neSteigerungBezugsgroesseGKV_West);
            this.igrpBBGSozialversicherung.Controls.Add(this.label18);
            this.igrpBBGSozialversicherung.Controls.Add(this.neBezugsgroesseGKV_West);
            this.igrpBBGSozialversicherung.Controls.Add(this.neaktuelleBBG_GRV_Knappschaft_Ost);
            this.igrpBBGSozialversicherung.Controls.Add(this.neaktuelleBBG_GRV_Knappschaft_West);
            this.igrpBBGSozialversicherung.Controls.Add(this.label17);
            this.igrpBBGSozialversicherung.Controls.Add(this.label7);
            this.igrpBBGSozialversicherung.Controls.Add(this.btnDetailInfoBBGOst);
            this.igrpBBGSozialversicherung.Controls.Add(this.btnDetailInfoBBG);
            this.igrpBBGSozialversicherung.Controls.Add(this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest);
            this.igrpBBGSozialversicherung.Controls.Add(this.neAngenommeSteigerungBBG_GRV_Ost);
            this.igrpBBGSozialversicherung.Controls.Add(this.neAngenommeSteigerungBBG_GRV_West);
            this.igrpBBGSozialversicherung.Controls.Add(this.label6);
            this.igrpBBGSozialversicherung.Controls.Add(this.neaktuelleBBG_GRV_Ost);
            this.igrpBBGSozialversicherung.Controls.Add(this.neaktuelleBBG_GRV_West);
            this.igrpBBGSozialversicherung.Controls.Add(this.Label13);
            this.igrpBBGSozialversicherung.Controls.Add(this.neaktuelleBBG_gesetzlicheKrankenversicherungWest);
            this.igrpBBGSozialversicherung.Controls.Add(this.Label15);
            this.igrpBBGSozialversicherung.Controls.Add(this.Label4);
            this.igrpBBGSozialversicherung.Controls.Add(this.Label5);
            this.igrpBBGSozialversicherung.Controls.Add(this.ultraLabel1);
            this.igrpBBGSozialversicherung.Location = new System.Drawing.Point(5, 225);
            this.igrpBBGSozialversicherung.Name = "igrpBBGSozialversicherung";
            this.igrpBBGSozialversicherung.Size = new System.Drawing.Size(684, 214);
            this.igrpBBGSozialversicherung.TabIndex = 1;
            this.igrpBBGSozialversicherung.Text = "Beitragsbemessungsgrenzen der Sozialversicherung";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(17, 162);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(328, 22);
            this.label18.TabIndex = 22;
            this.label18.Text = "Bezugsgröße Krankenversicherung pro Jahr";
            // 
            // neBezugsgroesseGKV_West
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBezugsgroesseGKV_West.Appearance = appearance10;
            this.neBezugsgroesseGKV_West.AutoSize = false;
            this.neBezugsgroesseGKV_West.Location = new System.Drawing.Point(409, 162);
            this.neBezugsgroesseGKV_West.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neBezugsgroesseGKV_West.Name = "neBezugsgroesseGKV_West";
            this.neBezugsgroesseGKV_West.PromptChar = ' ';
            this.neBezugsgroesseGKV_West.ReadOnly = true;
            this.neBezugsgroesseGKV_West.Size = new System.Drawing.Size(80, 21);
            this.neBezugsgroesseGKV_West.TabIndex = 21;
            this.neBezugsgroesseGKV_West.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBezugsgroesseGKV_West.TabStop = false;
            // 
            // neaktuelleBBG_GRV_Knappschaft_Ost
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.Appearance = appearance11;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.AutoSize = false;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.Location = new System.Drawing.Point(525, 58);
            this.neaktuelleBBG_GRV_Knappschaft_Ost.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neaktuelleBBG_GRV_Knappschaft_Ost.Name = "neaktuelleBBG_GRV_Knappschaft_Ost";
            this.neaktuelleBBG_GRV_Knappschaft_Ost.PromptChar = ' ';
            this.neaktuelleBBG_GRV_Knappschaft_Ost.ReadOnly = true;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.Size = new System.Drawing.Size(80, 21);
            this.neaktuelleBBG_GRV_Knappschaft_Ost.TabIndex = 20;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neaktuelleBBG_GRV_Knappschaft_Ost.TabStop = false;
            // 
            // neaktuelleBBG_GRV_Knappschaft_West
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neaktuelleBBG_GRV_Knappschaft_West.Appearance = appearance12;
            this.neaktuelleBBG_GRV_Knappschaft_West.AutoSize = false;
            this.neaktuelleBBG_GRV_Knappschaft_West.Location = new System.Drawing.Point(409, 58);
            this.neaktuelleBBG_GRV_Knappschaft_West.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neaktuelleBBG_GRV_Knappschaft_West.Name = "neaktuelleBBG_GRV_Knappschaft_West";
            this.neaktuelleBBG_GRV_Knappschaft_West.PromptChar = ' ';
            this.neaktuelleBBG_GRV_Knappschaft_West.ReadOnly = true;
            this.neaktuelleBBG_GRV_Knappschaft_West.Size = new System.Drawing.Size(80, 21);
            this.neaktuelleBBG_GRV_Knappschaft_West.TabIndex = 19;
            this.neaktuelleBBG_GRV_Knappschaft_West.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neaktuelleBBG_GRV_Knappschaft_West.TabStop = false;
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(17, 58);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(378, 22);
            this.label17.TabIndex = 18;
            this.label17.Text = "Aktuelle BBG zur knappschaftlichen Rentenversicherung pro Jahr";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(17, 136);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(328, 22);
            this.label7.TabIndex = 17;
            this.label7.Text = "Angenommene Steigerung  der BBG-GKV pro Jahr";
            // 
            // btnDetailInfoBBGOst
            // 
            appearance13.BackColor = System.Drawing.Color.Red;
            appearance13.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoBBGOst.Appearance = appearance13;
            this.btnDetailInfoBBGOst.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoBBGOst.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoBBGOst.Location = new System.Drawing.Point(498, 84);
            this.btnDetailInfoBBGOst.Name = "btnDetailInfoBBGOst";
            this.btnDetailInfoBBGOst.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoBBGOst.TabIndex = 16;
            this.btnDetailInfoBBGOst.TabStop = false;
            this.btnDetailInfoBBGOst.Tag = "infoButton";
            this.btnDetailInfoBBGOst.Click += new System.EventHandler(this.btnDetailInfoBBGOst_Click);
            // 
            // btnDetailInfoBBG
            // 
            appearance14.BackColor = System.Drawing.Color.Red;
            appearance14.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoBBG.Appearance = appearance14;
            this.btnDetailInfoBBG.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoBBG.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoBBG.Location = new System.Drawing.Point(382, 84);
            this.btnDetailInfoBBG.Name = "btnDetailInfoBBG";
            this.btnDetailInfoBBG.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoBBG.TabIndex = 15;
            this.btnDetailInfoBBG.TabStop = false;
            this.btnDetailInfoBBG.Tag = "infoButton";
            this.btnDetailInfoBBG.Click += new System.EventHandler(this.btnDetailInfoBBG_Click);
            // 
            // neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.Appearance = appearance15;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.AutoSize = false;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.Location = new System.Drawing.Point(409, 136);
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.Name = "neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest";
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.PromptChar = ' ';
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.ReadOnly = true;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.Size = new System.Drawing.Size(80, 21);
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.TabIndex = 14;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest.TabStop = false;
            // 
            // neAngenommeSteigerungBBG_GRV_Ost
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngenommeSteigerungBBG_GRV_Ost.Appearance = appearance16;
            this.neAngenommeSteigerungBBG_GRV_Ost.AutoSize = false;
            this.neAngenommeSteigerungBBG_GRV_Ost.Location = new System.Drawing.Point(525, 84);
            this.neAngenommeSteigerungBBG_GRV_Ost.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAngenommeSteigerungBBG_GRV_Ost.Name = "neAngenommeSteigerungBBG_GRV_Ost";
            this.neAngenommeSteigerungBBG_GRV_Ost.PromptChar = ' ';
            this.neAngenommeSteigerungBBG_GRV_Ost.Size = new System.Drawing.Size(80, 21);
            this.neAngenommeSteigerungBBG_GRV_Ost.TabIndex = 10;
            this.neAngenommeSteigerungBBG_GRV_Ost.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngenommeSteigerungBBG_GRV_Ost.Validated += new System.EventHandler(this.neAngenommeSteigerungBBG_GRV_Ost_Validated);
            // 
            // neAngenommeSteigerungBBG_GRV_West
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAngenommeSteigerungBBG_GRV_West.Appearance = appearance17;
            this.neAngenommeSteigerungBBG_GRV_West.AutoSize = false;
            this.neAngenommeSteigerungBBG_GRV_West.Location = new System.Drawing.Point(409, 84);
            this.neAngenommeSteigerungBBG_GRV_West.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAngenommeSteigerungBBG_GRV_West.Name = "neAngenommeSteigerungBBG_GRV_West";
            this.neAngenommeSteigerungBBG_GRV_West.PromptChar = ' ';
            this.neAngenommeSteigerungBBG_GRV_West.Size = new System.Drawing.Size(80, 21);
            this.neAngenommeSteigerungBBG_GRV_West.TabIndex = 9;
            this.neAngenommeSteigerungBBG_GRV_West.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAngenommeSteigerungBBG_GRV_West.Validated += new System.EventHandler(this.neAngenommeSteigerungBBG_GRV_West_Validated);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(17, 84);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(359, 22);
            this.label6.TabIndex = 5;
            this.label6.Text = "Angenommene Steigerung  der BBG-GRV/Knappschaft pro Jahr";
            // 
            // Label5
            // 
            this.Label5.Location = new System.Drawing.Point(522, 15);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(64, 22);
            this.Label5.TabIndex = 1;
            this.Label5.Text = "Ost";
            // 
            // Label4
            // 
            this.Label4.Location = new System.Drawing.Point(406, 14);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(64, 23);
            this.Label4.TabIndex = 0;
            this.Label4.Text = "West";
            // 
            // neaktuelleBBG_GRV_Ost
            // 
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neaktuelleBBG_GRV_Ost.Appearance = appearance18;
            this.neaktuelleBBG_GRV_Ost.AutoSize = false;
            this.neaktuelleBBG_GRV_Ost.Location = new System.Drawing.Point(525, 32);
            this.neaktuelleBBG_GRV_Ost.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neaktuelleBBG_GRV_Ost.Name = "neaktuelleBBG_GRV_Ost";
            this.neaktuelleBBG_GRV_Ost.PromptChar = ' ';
            this.neaktuelleBBG_GRV_Ost.ReadOnly = true;
            this.neaktuelleBBG_GRV_Ost.Size = new System.Drawing.Size(80, 21);
            this.neaktuelleBBG_GRV_Ost.TabIndex = 8;
            this.neaktuelleBBG_GRV_Ost.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neaktuelleBBG_GRV_Ost.TabStop = false;
            // 
            // neaktuelleBBG_GRV_West
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neaktuelleBBG_GRV_West.Appearance = appearance19;
            this.neaktuelleBBG_GRV_West.AutoSize = false;
            this.neaktuelleBBG_GRV_West.Location = new System.Drawing.Point(409, 32);
            this.neaktuelleBBG_GRV_West.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neaktuelleBBG_GRV_West.Name = "neaktuelleBBG_GRV_West";
            this.neaktuelleBBG_GRV_West.PromptChar = ' ';
            this.neaktuelleBBG_GRV_West.ReadOnly = true;
            this.neaktuelleBBG_GRV_West.Size = new System.Drawing.Size(80, 21);
            this.neaktuelleBBG_GRV_West.TabIndex = 7;
            this.neaktuelleBBG_GRV_West.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neaktuelleBBG_GRV_West.TabStop = false;
            // 
            // Label13
            // 
            this.Label13.Location = new System.Drawing.Point(17, 32);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(353, 22);
            this.Label13.TabIndex = 2;
            this.Label13.Text = "Aktuelle BBG zur gesetzlichen Rentenversicherung pro Jahr";
            // 
            // grpKernParameterGRV
            // 
            this.grpKernParameterGRV.Controls.Add(this.neUmrechnungswert);
            this.grpKernParameterGRV.Controls.Add(this.neAktuellerRentenwertOst);
            this.grpKernParameterGRV.Controls.Add(this.neAktuellerRentenwertWest);
            this.grpKernParameterGRV.Controls.Add(this.neDurchschnittsbruttoentgelt);
            this.grpKernParameterGRV.Controls.Add(this.Label14);
            this.grpKernParameterGRV.Controls.Add(this.Label12);
            this.grpKernParameterGRV.Controls.Add(this.label10);
            this.grpKernParameterGRV.Controls.Add(this.label11);
            this.grpKernParameterGRV.Controls.Add(this.label8);
            this.grpKernParameterGRV.Location = new System.Drawing.Point(5, 443);
            this.grpKernParameterGRV.Name = "grpKernParameterGRV";
            this.grpKernParameterGRV.Size = new System.Drawing.Size(684, 116);
            this.grpKernParameterGRV.TabIndex = 2;
            this.grpKernParameterGRV.Text = "Rentenwerte der gesetzlichen Rentenversicherung";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(522, 16);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(64, 22);
            this.label8.TabIndex = 1;
            this.label8.Text = "Ost";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(406, 16);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(64, 22);
            this.label11.TabIndex = 0;
            this.label11.Text = "West";
            // 
            // neUmrechnungswert
            // 
            appearance20.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance20.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmrechnungswert.Appearance = appearance20;
            this.neUmrechnungswert.AutoSize = false;
            this.neUmrechnungswert.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neUmrechnungswert.Location = new System.Drawing.Point(525, 87);
            this.neUmrechnungswert.MaskInput = "nnn.nnnn";
            this.neUmrechnungswert.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neUmrechnungswert.Name = "neUmrechnungswert";
            this.neUmrechnungswert.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neUmrechnungswert.PromptChar = ' ';
            this.neUmrechnungswert.ReadOnly = true;
            this.neUmrechnungswert.Size = new System.Drawing.Size(80, 21);
            this.neUmrechnungswert.TabIndex = 16;
            this.neUmrechnungswert.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmrechnungswert.TabStop = false;
            // 
            // neAktuellerRentenwertOst
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAktuellerRentenwertOst.Appearance = appearance21;
            this.neAktuellerRentenwertOst.AutoSize = false;
            this.neAktuellerRentenwertOst.Location = new System.Drawing.Point(525, 61);
            this.neAktuellerRentenwertOst.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAktuellerRentenwertOst.Name = "neAktuellerRentenwertOst";
            this.neAktuellerRentenwertOst.PromptChar = ' ';
            this.neAktuellerRentenwertOst.ReadOnly = true;
            this.neAktuellerRentenwertOst.Size = new System.Drawing.Size(80, 21);
            this.neAktuellerRentenwertOst.TabIndex = 15;
            this.neAktuellerRentenwertOst.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAktuellerRentenwertOst.TabStop = false;
            // 
            // neAktuellerRentenwertWest
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAktuellerRentenwertWest.Appearance = appearance22;
            this.neAktuellerRentenwertWest.AutoSize = false;
            this.neAktuellerRentenwertWest.Location = new System.Drawing.Point(409, 61);
            this.neAktuellerRentenwertWest.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAktuellerRentenwertWest.Name = "neAktuellerRentenwertWest";
            this.neAktuellerRentenwertWest.PromptChar = ' ';
            this.neAktuellerRentenwertWest.ReadOnly = true;
            this.neAktuellerRentenwertWest.Size = new System.Drawing.Size(80, 21);
            this.neAktuellerRentenwertWest.TabIndex = 14;
            this.neAktuellerRentenwertWest.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAktuellerRentenwertWest.TabStop = false;
            // 
            // neDurchschnittsbruttoentgelt
            // 
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neDurchschnittsbruttoentgelt.Appearance = appearance23;
            this.neDurchschnittsbruttoentgelt.AutoSize = false;
            this.neDurchschnittsbruttoentgelt.Location = new System.Drawing.Point(409, 35);
            this.neDurchschnittsbruttoentgelt.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neDurchschnittsbruttoentgelt.Name = "neDurchschnittsbruttoentgelt";
            this.neDurchschnittsbruttoentgelt.PromptChar = ' ';
            this.neDurchschnittsbruttoentgelt.ReadOnly = true;
            this.neDurchschnittsbruttoentgelt.Size = new System.Drawing.Size(80, 21);
            this.neDurchschnittsbruttoentgelt.TabIndex = 13;
            this.neDurchschnittsbruttoentgelt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDurchschnittsbruttoentgelt.TabStop = false;
            // 
            // Label14
            // 
            this.Label14.Location = new System.Drawing.Point(17, 87);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(328, 22);
            this.Label14.TabIndex = 7;
            this.Label14.Text = "Umrechnungswert";
            // 
            // Label12
            // 
            this.Label12.Location = new System.Drawing.Point(17, 61);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(328, 22);
            this.Label12.TabIndex = 4;
            this.Label12.Text = "Aktueller Rentenwert";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(17, 35);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(328, 22);
            this.label10.TabIndex = 2;
            this.label10.Text = "Durchschnittsbruttoentgelt";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(17, 187);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(328, 22);
            this.ultraLabel1.TabIndex = 24;
            this.ultraLabel1.Text = "Angenommene Steigerung der Bezugsgröße GKV pro Jahr";
            // 
            // neSteigerungBezugsgroesseGKV_West
            // 
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteigerungBezugsgroesseGKV_West.Appearance = appearance24;
            this.neSteigerungBezugsgroesseGKV_West.AutoSize = false;
            this.neSteigerungBezugsgroesseGKV_West.Location = new System.Drawing.Point(409, 187);
            this.neSteigerungBezugsgroesseGKV_West.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neSteigerungBezugsgroesseGKV_West.Name = "neSteigerungBezugsgroesseGKV_West";
            this.neSteigerungBezugsgroesseGKV_West.PromptChar = ' ';
            this.neSteigerungBezugsgroesseGKV_West.Size = new System.Drawing.Size(80, 21);
            this.neSteigerungBezugsgroesseGKV_West.TabIndex = 23;
            this.neSteigerungBezugsgroesseGKV_West.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteigerungBezugsgroesseGKV_West.TabStop = false;
            this.neSteigerungBezugsgroesseGKV_West.Validated += new System.EventHandler(this.neSteigerungBezugsgroesseGKV_West_Validated);
            // 
            // GesetzlicheVorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBeitragSozialversicherung);
            this.Controls.Add(this.grpKernParameterGRV);
            this.Controls.Add(this.igrpBBGSozialversicherung);
            this.Name = "GesetzlicheVorgaben";
            this.Size = new System.Drawing.Size(700, 573);
            ((System.ComponentModel.ISupportInitialize)(this.neZusatzbeitragGKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZuschlagPflegeversicherungKinderlos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_gesetzlicheKrankenversicherungWest)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRegelsatzPflegeversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzArbeitslosenversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitragSozialversicherung)).EndInit();
            this.grpBeitragSozialversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzKnappschaft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naErmaessigterBeitragsatzGKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAllgemeinerBeitragssatzGKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragssatzGRV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.igrpBBGSozialversicherung)).EndInit();
            this.igrpBBGSozialversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBezugsgroesseGKV_West)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Knappschaft_Ost)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Knappschaft_West)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_GRV_Ost)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAngenommeSteigerungBBG_GRV_West)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_Ost)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neaktuelleBBG_GRV_West)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKernParameterGRV)).EndInit();
            this.grpKernParameterGRV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neUmrechnungswert)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerRentenwertOst)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerRentenwertWest)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittsbruttoentgelt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteigerungBezugsgroesseGKV_West)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraGroupBox grpBeitragSozialversicherung;
        private Infragistics.Win.Misc.UltraGroupBox igrpBBGSozialversicherung;
        private Infragistics.Win.Misc.UltraGroupBox grpKernParameterGRV;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoBBG;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoBBGOst;
        private Common_UI.Components.Input.PercentageInput neZusatzbeitragGKV;
        private Common_UI.Components.Input.PercentageInput neZuschlagPflegeversicherungKinderlos;
        private Infragistics.Win.Misc.UltraLabel Label59;
        private Infragistics.Win.Misc.UltraLabel Label60;
        private Common_UI.Components.Input.CurrencyInput neaktuelleBBG_gesetzlicheKrankenversicherungWest;
        private Common_UI.Components.Input.PercentageInput neRegelsatzPflegeversicherung;
        private Common_UI.Components.Input.PercentageInput neBeitragssatzArbeitslosenversicherung;
        private Infragistics.Win.Misc.UltraLabel Label15;
        private Infragistics.Win.Misc.UltraLabel lblPflegeversicherung;
        private Infragistics.Win.Misc.UltraLabel Label9;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.PercentageInput neBeitragssatzGRV;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neaktuelleBBG_GRV_Ost;
        private Common_UI.Components.Input.CurrencyInput neaktuelleBBG_GRV_West;
        private Infragistics.Win.Misc.UltraLabel Label13;
        private Common_UI.Components.Input.CurrencyInput neAngenommeSteigerungBBG_gesetzlicheKrankenversicherungWest;
        private Common_UI.Components.Input.CurrencyInput neAngenommeSteigerungBBG_GRV_Ost;
        private Common_UI.Components.Input.CurrencyInput neAngenommeSteigerungBBG_GRV_West;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel Label5;
        private Infragistics.Win.Misc.UltraLabel Label4;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Common_UI.Components.Input.DecimalInput neUmrechnungswert;
        private Common_UI.Components.Input.CurrencyInput neAktuellerRentenwertOst;
        private Common_UI.Components.Input.CurrencyInput neAktuellerRentenwertWest;
        private Common_UI.Components.Input.CurrencyInput neDurchschnittsbruttoentgelt;
        private Infragistics.Win.Misc.UltraLabel Label14;
        private Infragistics.Win.Misc.UltraLabel Label12;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Common_UI.Components.Input.PercentageInput neAllgemeinerBeitragssatzGKV;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Common_UI.Components.Input.PercentageInput naErmaessigterBeitragsatzGKV;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.PercentageInput neBeitragssatzKnappschaft;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Common_UI.Components.Input.CurrencyInput neBezugsgroesseGKV_West;
        private Common_UI.Components.Input.CurrencyInput neaktuelleBBG_GRV_Knappschaft_Ost;
        private Common_UI.Components.Input.CurrencyInput neaktuelleBBG_GRV_Knappschaft_West;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Common_UI.Components.Input.CurrencyInput neSteigerungBezugsgroesseGKV_West;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
    }
}
