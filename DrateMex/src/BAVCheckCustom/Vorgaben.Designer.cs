namespace DrateMex.BAVCheckCustom
{
	partial class Vorgaben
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

		#region Component Designer generated code

		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.utabAGF_VI = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.lblVLAGZuschussVI = new Infragistics.Win.Misc.UltraLabel();
			this.label7 = new Infragistics.Win.Misc.UltraLabel();
			this.panel4 = new Infragistics.Win.Misc.UltraPanel();
			this.rdbVLUmwandlungAGJa_VI = new System.Windows.Forms.RadioButton();
			this.rdbVLUmwandlungAGNein_VI = new System.Windows.Forms.RadioButton();
			this.neVLBeitragArbeitgeber_VI = new Common_UI.Components.Input.CurrencyInput();
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI = new Common_UI.Components.Input.PercentageInput();
			this.neFixerZuschussVI = new Common_UI.Components.Input.CurrencyInput();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.chkWeitergabeVI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.utabAGF_PA = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.lblVLAGZuschussPA = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.rdbVLUmwandlungAGJa_PA = new System.Windows.Forms.RadioButton();
			this.rdbVLUmwandlungAGNein_PA = new System.Windows.Forms.RadioButton();
			this.neVLBeitragArbeitgeber_PA = new Common_UI.Components.Input.CurrencyInput();
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA = new Common_UI.Components.Input.PercentageInput();
			this.neFixerZuschussPA = new Common_UI.Components.Input.CurrencyInput();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.chkWeitergabePA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpBAVWege = new Infragistics.Win.Misc.UltraGroupBox();
			this.pcbDirektzusage = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbUnterstuetzungskasse = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbDirektversicherung = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.chkDirektzusage = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkUnterstuetzungskasse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkBAVDirektversicherung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpPrivateWege = new Infragistics.Win.Misc.UltraGroupBox();
			this.pcbKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbBasisrente = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.chkKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpBestehendeVerträge = new Infragistics.Win.Misc.UltraGroupBox();
			this.schichtenBasis1 = new Common_UI.Versorgungssituation.SchichtenBasisBAV();
			this.chkBestehendeVersorgung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblEmpfehlenswert = new Infragistics.Win.Misc.UltraLabel();
			this.lblEingeschraenktEmpfehlenswert = new Infragistics.Win.Misc.UltraLabel();
			this.lblNichtEmpfehlenswert = new Infragistics.Win.Misc.UltraLabel();
			this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbBedingtgeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.lblErgebnisAnlagewuensche = new Infragistics.Win.Misc.UltraLabel();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.neNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
			this.label19 = new Infragistics.Win.Misc.UltraLabel();
			this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI = new Infragistics.Win.Misc.UltraLabel();
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA = new Infragistics.Win.Misc.UltraLabel();
			this.utabAGF_VI.SuspendLayout();
			this.panel4.ClientArea.SuspendLayout();
			this.panel4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_VI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkWeitergabeVI)).BeginInit();
			this.utabAGF_PA.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_PA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkWeitergabePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBAVWege)).BeginInit();
			this.grpBAVWege.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkDirektzusage)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkUnterstuetzungskasse)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBAVDirektversicherung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpPrivateWege)).BeginInit();
			this.grpPrivateWege.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkKlassischeRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVerträge)).BeginInit();
			this.grpBestehendeVerträge.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkBestehendeVersorgung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
			this.ultraTabControl1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA)).BeginInit();
			this.SuspendLayout();
			// 
			// utabAGF_VI
			// 
			this.utabAGF_VI.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI);
			this.utabAGF_VI.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI);
			this.utabAGF_VI.Controls.Add(this.lblVLAGZuschussVI);
			this.utabAGF_VI.Controls.Add(this.label7);
			this.utabAGF_VI.Controls.Add(this.panel4);
			this.utabAGF_VI.Controls.Add(this.neVLBeitragArbeitgeber_VI);
			this.utabAGF_VI.Controls.Add(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI);
			this.utabAGF_VI.Controls.Add(this.neFixerZuschussVI);
			this.utabAGF_VI.Controls.Add(this.label3);
			this.utabAGF_VI.Controls.Add(this.label1);
			this.utabAGF_VI.Controls.Add(this.chkWeitergabeVI);
			this.utabAGF_VI.Location = new System.Drawing.Point(-10000, -10000);
			this.utabAGF_VI.Name = "utabAGF_VI";
			this.utabAGF_VI.Size = new System.Drawing.Size(386, 222);
			// 
			// lblVLAGZuschussVI
			// 
			this.lblVLAGZuschussVI.Location = new System.Drawing.Point(5, 164);
			this.lblVLAGZuschussVI.Name = "lblVLAGZuschussVI";
			this.lblVLAGZuschussVI.Size = new System.Drawing.Size(255, 22);
			this.lblVLAGZuschussVI.TabIndex = 55;
			this.lblVLAGZuschussVI.Text = "VL-AG-Zuschuss pro Monat";
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(5, 136);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(271, 22);
			this.label7.TabIndex = 54;
			this.label7.Text = "Umwandlung VL-AG-Zuschuss in bAV";
			// 
			// panel4
			// 
			this.panel4.ClientArea.Controls.Add(this.rdbVLUmwandlungAGJa_VI);
			this.panel4.ClientArea.Controls.Add(this.rdbVLUmwandlungAGNein_VI);
			this.panel4.Location = new System.Drawing.Point(285, 136);
			this.panel4.Margin = new System.Windows.Forms.Padding(0);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(98, 22);
			this.panel4.TabIndex = 49;
			// 
			// rdbVLUmwandlungAGJa_VI
			// 
			this.rdbVLUmwandlungAGJa_VI.Location = new System.Drawing.Point(0, 0);
			this.rdbVLUmwandlungAGJa_VI.Name = "rdbVLUmwandlungAGJa_VI";
			this.rdbVLUmwandlungAGJa_VI.Size = new System.Drawing.Size(39, 22);
			this.rdbVLUmwandlungAGJa_VI.TabIndex = 0;
			this.rdbVLUmwandlungAGJa_VI.Text = "ja";
			this.rdbVLUmwandlungAGJa_VI.CheckedChanged += new System.EventHandler(this.rdbVLUmwandlungAGJa_VI_CheckedChanged);
			// 
			// rdbVLUmwandlungAGNein_VI
			// 
			this.rdbVLUmwandlungAGNein_VI.Location = new System.Drawing.Point(43, 0);
			this.rdbVLUmwandlungAGNein_VI.Name = "rdbVLUmwandlungAGNein_VI";
			this.rdbVLUmwandlungAGNein_VI.Size = new System.Drawing.Size(52, 22);
			this.rdbVLUmwandlungAGNein_VI.TabIndex = 5;
			this.rdbVLUmwandlungAGNein_VI.Text = "nein";
			// 
			// neVLBeitragArbeitgeber_VI
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neVLBeitragArbeitgeber_VI.Appearance = appearance1;
			this.neVLBeitragArbeitgeber_VI.AutoSize = false;
			this.neVLBeitragArbeitgeber_VI.Location = new System.Drawing.Point(290, 164);
			this.neVLBeitragArbeitgeber_VI.Name = "neVLBeitragArbeitgeber_VI";
			this.neVLBeitragArbeitgeber_VI.PromptChar = ' ';
			this.neVLBeitragArbeitgeber_VI.Size = new System.Drawing.Size(93, 22);
			this.neVLBeitragArbeitgeber_VI.TabIndex = 3;
			this.neVLBeitragArbeitgeber_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neVLBeitragArbeitgeber_VI.Validated += new System.EventHandler(this.neVLBeitragArbeitgeber_VI_Validated);
			// 
			// neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Appearance = appearance2;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.AutoSize = false;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.DataFilter = percentageDataFilter1;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Location = new System.Drawing.Point(290, 13);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Margin = new System.Windows.Forms.Padding(0);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.MaskInput = "nnn.nn\\%";
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.MaxValue = 100;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Name = "neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI";
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.PromptChar = ' ';
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Size = new System.Drawing.Size(93, 22);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.TabIndex = 0;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI.Validated += new System.EventHandler(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI_Validated);
			// 
			// neFixerZuschussVI
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neFixerZuschussVI.Appearance = appearance3;
			this.neFixerZuschussVI.AutoSize = false;
			this.neFixerZuschussVI.Location = new System.Drawing.Point(290, 78);
			this.neFixerZuschussVI.Name = "neFixerZuschussVI";
			this.neFixerZuschussVI.PromptChar = ' ';
			this.neFixerZuschussVI.Size = new System.Drawing.Size(93, 22);
			this.neFixerZuschussVI.TabIndex = 1;
			this.neFixerZuschussVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neFixerZuschussVI.Validated += new System.EventHandler(this.neFixerZuschussVI_Validated);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(5, 13);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(267, 22);
			this.label3.TabIndex = 53;
			this.label3.Text = "AG-Zuschuss in % der Umwandlung";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(5, 78);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(242, 22);
			this.label1.TabIndex = 52;
			this.label1.Text = "Fixer AG-Zuschuss pro Monat";
			// 
			// chkWeitergabeVI
			// 
			this.chkWeitergabeVI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkWeitergabeVI.Location = new System.Drawing.Point(5, 106);
			this.chkWeitergabeVI.Name = "chkWeitergabeVI";
			this.chkWeitergabeVI.Size = new System.Drawing.Size(377, 24);
			this.chkWeitergabeVI.TabIndex = 2;
			this.chkWeitergabeVI.Text = "Weitergabe SV-Ersparnis des AG";
			this.chkWeitergabeVI.CheckedChanged += new System.EventHandler(this.chkWeitergabeVI_CheckedChanged);
			// 
			// utabAGF_PA
			// 
			this.utabAGF_PA.Controls.Add(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA);
			this.utabAGF_PA.Controls.Add(this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA);
			this.utabAGF_PA.Controls.Add(this.lblVLAGZuschussPA);
			this.utabAGF_PA.Controls.Add(this.label4);
			this.utabAGF_PA.Controls.Add(this.panel1);
			this.utabAGF_PA.Controls.Add(this.neVLBeitragArbeitgeber_PA);
			this.utabAGF_PA.Controls.Add(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA);
			this.utabAGF_PA.Controls.Add(this.neFixerZuschussPA);
			this.utabAGF_PA.Controls.Add(this.label5);
			this.utabAGF_PA.Controls.Add(this.label6);
			this.utabAGF_PA.Controls.Add(this.chkWeitergabePA);
			this.utabAGF_PA.Location = new System.Drawing.Point(1, 23);
			this.utabAGF_PA.Name = "utabAGF_PA";
			this.utabAGF_PA.Size = new System.Drawing.Size(386, 222);
			// 
			// lblVLAGZuschussPA
			// 
			this.lblVLAGZuschussPA.Location = new System.Drawing.Point(5, 164);
			this.lblVLAGZuschussPA.Name = "lblVLAGZuschussPA";
			this.lblVLAGZuschussPA.Size = new System.Drawing.Size(255, 22);
			this.lblVLAGZuschussPA.TabIndex = 64;
			this.lblVLAGZuschussPA.Text = "VL-AG-Zuschuss pro Monat";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(5, 136);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(271, 22);
			this.label4.TabIndex = 63;
			this.label4.Text = "Umwandlung VL-AG-Zuschuss in bAV";
			// 
			// panel1
			// 
			this.panel1.ClientArea.Controls.Add(this.rdbVLUmwandlungAGJa_PA);
			this.panel1.ClientArea.Controls.Add(this.rdbVLUmwandlungAGNein_PA);
			this.panel1.Location = new System.Drawing.Point(284, 136);
			this.panel1.Margin = new System.Windows.Forms.Padding(0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(98, 22);
			this.panel1.TabIndex = 58;
			// 
			// rdbVLUmwandlungAGJa_PA
			// 
			this.rdbVLUmwandlungAGJa_PA.Location = new System.Drawing.Point(0, 0);
			this.rdbVLUmwandlungAGJa_PA.Name = "rdbVLUmwandlungAGJa_PA";
			this.rdbVLUmwandlungAGJa_PA.Size = new System.Drawing.Size(39, 22);
			this.rdbVLUmwandlungAGJa_PA.TabIndex = 0;
			this.rdbVLUmwandlungAGJa_PA.Text = "ja";
			this.rdbVLUmwandlungAGJa_PA.CheckedChanged += new System.EventHandler(this.rdbVLUmwandlungAGJa_PA_CheckedChanged);
			// 
			// rdbVLUmwandlungAGNein_PA
			// 
			this.rdbVLUmwandlungAGNein_PA.Location = new System.Drawing.Point(43, 0);
			this.rdbVLUmwandlungAGNein_PA.Name = "rdbVLUmwandlungAGNein_PA";
			this.rdbVLUmwandlungAGNein_PA.Size = new System.Drawing.Size(52, 22);
			this.rdbVLUmwandlungAGNein_PA.TabIndex = 5;
			this.rdbVLUmwandlungAGNein_PA.Text = "nein";
			// 
			// neVLBeitragArbeitgeber_PA
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neVLBeitragArbeitgeber_PA.Appearance = appearance4;
			this.neVLBeitragArbeitgeber_PA.AutoSize = false;
			this.neVLBeitragArbeitgeber_PA.Location = new System.Drawing.Point(290, 164);
			this.neVLBeitragArbeitgeber_PA.Name = "neVLBeitragArbeitgeber_PA";
			this.neVLBeitragArbeitgeber_PA.PromptChar = ' ';
			this.neVLBeitragArbeitgeber_PA.Size = new System.Drawing.Size(93, 22);
			this.neVLBeitragArbeitgeber_PA.TabIndex = 3;
			this.neVLBeitragArbeitgeber_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neVLBeitragArbeitgeber_PA.Validated += new System.EventHandler(this.neVLBeitragArbeitgeber_PA_Validated);
			// 
			// neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Appearance = appearance5;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.AutoSize = false;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.DataFilter = percentageDataFilter2;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Location = new System.Drawing.Point(290, 13);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Margin = new System.Windows.Forms.Padding(0);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.MaskInput = "nnn.nn\\%";
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.MaxValue = 100;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Name = "neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA";
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.PromptChar = ' ';
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Size = new System.Drawing.Size(93, 22);
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.TabIndex = 0;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA.Validated += new System.EventHandler(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA_Validated);
			// 
			// neFixerZuschussPA
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neFixerZuschussPA.Appearance = appearance6;
			this.neFixerZuschussPA.AutoSize = false;
			this.neFixerZuschussPA.Location = new System.Drawing.Point(290, 78);
			this.neFixerZuschussPA.Name = "neFixerZuschussPA";
			this.neFixerZuschussPA.PromptChar = ' ';
			this.neFixerZuschussPA.Size = new System.Drawing.Size(93, 22);
			this.neFixerZuschussPA.TabIndex = 1;
			this.neFixerZuschussPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neFixerZuschussPA.Validated += new System.EventHandler(this.neFixerZuschussPA_Validated);
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(5, 13);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(270, 22);
			this.label5.TabIndex = 62;
			this.label5.Text = "AG-Zuschuss in % der Umwandlung";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(5, 78);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(242, 22);
			this.label6.TabIndex = 61;
			this.label6.Text = "Fixer AG-Zuschuss pro Monat";
			// 
			// chkWeitergabePA
			// 
			this.chkWeitergabePA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkWeitergabePA.Location = new System.Drawing.Point(5, 106);
			this.chkWeitergabePA.Name = "chkWeitergabePA";
			this.chkWeitergabePA.Size = new System.Drawing.Size(377, 24);
			this.chkWeitergabePA.TabIndex = 2;
			this.chkWeitergabePA.Text = "Weitergabe SV-Ersparnis des AG";
			this.chkWeitergabePA.CheckedChanged += new System.EventHandler(this.chkWeitergabePA_CheckedChanged);
			// 
			// grpBAVWege
			// 
			this.grpBAVWege.Controls.Add(this.pcbDirektzusage);
			this.grpBAVWege.Controls.Add(this.pcbUnterstuetzungskasse);
			this.grpBAVWege.Controls.Add(this.pcbDirektversicherung);
			this.grpBAVWege.Controls.Add(this.chkDirektzusage);
			this.grpBAVWege.Controls.Add(this.chkUnterstuetzungskasse);
			this.grpBAVWege.Controls.Add(this.chkBAVDirektversicherung);
			this.grpBAVWege.Location = new System.Drawing.Point(20, 102);
			this.grpBAVWege.Name = "grpBAVWege";
			this.grpBAVWege.Size = new System.Drawing.Size(363, 108);
			this.grpBAVWege.TabIndex = 1;
			this.grpBAVWege.Text = "Auswahl der bAV-Wege";
			// 
			// pcbDirektzusage
			// 
			this.pcbDirektzusage.BackColor = System.Drawing.Color.Transparent;
			this.pcbDirektzusage.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbDirektzusage.Location = new System.Drawing.Point(326, 76);
			this.pcbDirektzusage.Name = "pcbDirektzusage";
			this.pcbDirektzusage.Size = new System.Drawing.Size(24, 24);
			this.pcbDirektzusage.TabIndex = 77;
			// 
			// pcbUnterstuetzungskasse
			// 
			this.pcbUnterstuetzungskasse.BackColor = System.Drawing.Color.Transparent;
			this.pcbUnterstuetzungskasse.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbUnterstuetzungskasse.Location = new System.Drawing.Point(326, 48);
			this.pcbUnterstuetzungskasse.Name = "pcbUnterstuetzungskasse";
			this.pcbUnterstuetzungskasse.Size = new System.Drawing.Size(24, 24);
			this.pcbUnterstuetzungskasse.TabIndex = 76;
			// 
			// pcbDirektversicherung
			// 
			this.pcbDirektversicherung.BackColor = System.Drawing.Color.Transparent;
			this.pcbDirektversicherung.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbDirektversicherung.Location = new System.Drawing.Point(326, 20);
			this.pcbDirektversicherung.Name = "pcbDirektversicherung";
			this.pcbDirektversicherung.Size = new System.Drawing.Size(24, 24);
			this.pcbDirektversicherung.TabIndex = 73;
			// 
			// chkDirektzusage
			// 
			this.chkDirektzusage.Location = new System.Drawing.Point(15, 76);
			this.chkDirektzusage.Name = "chkDirektzusage";
			this.chkDirektzusage.Size = new System.Drawing.Size(305, 24);
			this.chkDirektzusage.TabIndex = 2;
			this.chkDirektzusage.Text = "Direktzusage";
			this.chkDirektzusage.CheckedChanged += new System.EventHandler(this.chkDirektzusage_CheckedChanged);
			// 
			// chkUnterstuetzungskasse
			// 
			this.chkUnterstuetzungskasse.Location = new System.Drawing.Point(15, 48);
			this.chkUnterstuetzungskasse.Name = "chkUnterstuetzungskasse";
			this.chkUnterstuetzungskasse.Size = new System.Drawing.Size(305, 24);
			this.chkUnterstuetzungskasse.TabIndex = 1;
			this.chkUnterstuetzungskasse.Text = "Unterstützungskasse";
			this.chkUnterstuetzungskasse.CheckedChanged += new System.EventHandler(this.chkUnterstuetzungskasse_CheckedChanged);
			// 
			// chkBAVDirektversicherung
			// 
			this.chkBAVDirektversicherung.Location = new System.Drawing.Point(15, 20);
			this.chkBAVDirektversicherung.Name = "chkBAVDirektversicherung";
			this.chkBAVDirektversicherung.Size = new System.Drawing.Size(305, 24);
			this.chkBAVDirektversicherung.TabIndex = 0;
			this.chkBAVDirektversicherung.Text = "Direktversicherung nach § 3 Nr. 63 EStG";
			this.chkBAVDirektversicherung.CheckedChanged += new System.EventHandler(this.chkBAVDirektversicherung_CheckedChanged);
			// 
			// grpPrivateWege
			// 
			this.grpPrivateWege.Controls.Add(this.pcbKlassischeRente);
			this.grpPrivateWege.Controls.Add(this.pcbBasisrente);
			this.grpPrivateWege.Controls.Add(this.chkKlassischeRente);
			this.grpPrivateWege.Controls.Add(this.chkBasisrente);
			this.grpPrivateWege.Location = new System.Drawing.Point(20, 13);
			this.grpPrivateWege.Name = "grpPrivateWege";
			this.grpPrivateWege.Size = new System.Drawing.Size(363, 83);
			this.grpPrivateWege.TabIndex = 0;
			this.grpPrivateWege.Text = "Auswahl der privaten Wege";
			// 
			// pcbKlassischeRente
			// 
			this.pcbKlassischeRente.BackColor = System.Drawing.Color.Transparent;
			this.pcbKlassischeRente.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbKlassischeRente.Location = new System.Drawing.Point(326, 48);
			this.pcbKlassischeRente.Name = "pcbKlassischeRente";
			this.pcbKlassischeRente.Size = new System.Drawing.Size(24, 24);
			this.pcbKlassischeRente.TabIndex = 80;
			// 
			// pcbBasisrente
			// 
			this.pcbBasisrente.BackColor = System.Drawing.Color.Transparent;
			this.pcbBasisrente.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbBasisrente.Location = new System.Drawing.Point(326, 20);
			this.pcbBasisrente.Name = "pcbBasisrente";
			this.pcbBasisrente.Size = new System.Drawing.Size(24, 24);
			this.pcbBasisrente.TabIndex = 78;
			// 
			// chkKlassischeRente
			// 
			this.chkKlassischeRente.Location = new System.Drawing.Point(15, 48);
			this.chkKlassischeRente.Name = "chkKlassischeRente";
			this.chkKlassischeRente.Size = new System.Drawing.Size(305, 24);
			this.chkKlassischeRente.TabIndex = 1;
			this.chkKlassischeRente.Text = "private Rentenversicherung";
			this.chkKlassischeRente.CheckedChanged += new System.EventHandler(this.chkKlassischeRente_CheckedChanged);
			// 
			// chkBasisrente
			// 
			this.chkBasisrente.Location = new System.Drawing.Point(15, 20);
			this.chkBasisrente.Name = "chkBasisrente";
			this.chkBasisrente.Size = new System.Drawing.Size(305, 24);
			this.chkBasisrente.TabIndex = 0;
			this.chkBasisrente.Text = "Basisrente";
			this.chkBasisrente.CheckedChanged += new System.EventHandler(this.chkBasisrente_CheckedChanged);
			// 
			// grpBestehendeVerträge
			// 
			this.grpBestehendeVerträge.Controls.Add(this.schichtenBasis1);
			this.grpBestehendeVerträge.Location = new System.Drawing.Point(395, 412);
			this.grpBestehendeVerträge.Name = "grpBestehendeVerträge";
			this.grpBestehendeVerträge.Size = new System.Drawing.Size(385, 155);
			this.grpBestehendeVerträge.TabIndex = 5;
			this.grpBestehendeVerträge.Text = "bestehende Versorgungswege";
			// 
			// schichtenBasis1
			// 
			this.schichtenBasis1.BackColor = System.Drawing.SystemColors.Control;
			this.schichtenBasis1.Location = new System.Drawing.Point(3, 19);
			this.schichtenBasis1.Name = "schichtenBasis1";
			this.schichtenBasis1.Size = new System.Drawing.Size(376, 128);
			this.schichtenBasis1.TabIndex = 60;
			this.schichtenBasis1.TabStop = false;
			// 
			// chkBestehendeVersorgung
			// 
			this.chkBestehendeVersorgung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBestehendeVersorgung.Location = new System.Drawing.Point(390, 388);
			this.chkBestehendeVersorgung.Name = "chkBestehendeVersorgung";
			this.chkBestehendeVersorgung.Size = new System.Drawing.Size(390, 19);
			this.chkBestehendeVersorgung.TabIndex = 4;
			this.chkBestehendeVersorgung.Text = "bestehende bAV-, Riester- und Basisrentenverträge?";
			this.chkBestehendeVersorgung.CheckedChanged += new System.EventHandler(this.chkBestehendeVersorgung_CheckedChanged);
			// 
			// lblEmpfehlenswert
			// 
			this.lblEmpfehlenswert.Location = new System.Drawing.Point(79, 399);
			this.lblEmpfehlenswert.Name = "lblEmpfehlenswert";
			this.lblEmpfehlenswert.Size = new System.Drawing.Size(206, 24);
			this.lblEmpfehlenswert.TabIndex = 180;
			this.lblEmpfehlenswert.Text = "empfehlenswert";
			this.lblEmpfehlenswert.Visible = false;
			// 
			// lblEingeschraenktEmpfehlenswert
			// 
			this.lblEingeschraenktEmpfehlenswert.Location = new System.Drawing.Point(79, 367);
			this.lblEingeschraenktEmpfehlenswert.Name = "lblEingeschraenktEmpfehlenswert";
			this.lblEingeschraenktEmpfehlenswert.Size = new System.Drawing.Size(206, 24);
			this.lblEingeschraenktEmpfehlenswert.TabIndex = 179;
			this.lblEingeschraenktEmpfehlenswert.Text = "eingeschränkt empfehlenswert";
			this.lblEingeschraenktEmpfehlenswert.Visible = false;
			// 
			// lblNichtEmpfehlenswert
			// 
			this.lblNichtEmpfehlenswert.Location = new System.Drawing.Point(79, 335);
			this.lblNichtEmpfehlenswert.Name = "lblNichtEmpfehlenswert";
			this.lblNichtEmpfehlenswert.Size = new System.Drawing.Size(206, 24);
			this.lblNichtEmpfehlenswert.TabIndex = 178;
			this.lblNichtEmpfehlenswert.Text = "nicht empfehlenswert";
			this.lblNichtEmpfehlenswert.Visible = false;
			// 
			// pcbGeeignet
			// 
			this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbGeeignet.Location = new System.Drawing.Point(35, 399);
			this.pcbGeeignet.Name = "pcbGeeignet";
			this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbGeeignet.TabIndex = 177;
			this.pcbGeeignet.Visible = false;
			// 
			// pcbBedingtgeeignet
			// 
			this.pcbBedingtgeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbBedingtgeeignet.Location = new System.Drawing.Point(35, 367);
			this.pcbBedingtgeeignet.Name = "pcbBedingtgeeignet";
			this.pcbBedingtgeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbBedingtgeeignet.TabIndex = 176;
			this.pcbBedingtgeeignet.Visible = false;
			// 
			// pcbUngeeignet
			// 
			this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbUngeeignet.Location = new System.Drawing.Point(35, 335);
			this.pcbUngeeignet.Name = "pcbUngeeignet";
			this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbUngeeignet.TabIndex = 175;
			this.pcbUngeeignet.Visible = false;
			// 
			// lblErgebnisAnlagewuensche
			// 
			this.lblErgebnisAnlagewuensche.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblErgebnisAnlagewuensche.Location = new System.Drawing.Point(32, 298);
			this.lblErgebnisAnlagewuensche.Name = "lblErgebnisAnlagewuensche";
			this.lblErgebnisAnlagewuensche.Size = new System.Drawing.Size(338, 24);
			this.lblErgebnisAnlagewuensche.TabIndex = 182;
			this.lblErgebnisAnlagewuensche.Text = "Ergebnis Produktempfehlung";
			this.lblErgebnisAnlagewuensche.Visible = false;
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.neNettobeitrag);
			this.groupBox1.Controls.Add(this.label19);
			this.groupBox1.Location = new System.Drawing.Point(390, 13);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(390, 83);
			this.groupBox1.TabIndex = 2;
			this.groupBox1.Text = "Gewünschter Beitrag";
			// 
			// neNettobeitrag
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neNettobeitrag.Appearance = appearance7;
			this.neNettobeitrag.AutoSize = false;
			this.neNettobeitrag.Location = new System.Drawing.Point(291, 29);
			this.neNettobeitrag.Name = "neNettobeitrag";
			this.neNettobeitrag.PromptChar = ' ';
			this.neNettobeitrag.Size = new System.Drawing.Size(93, 22);
			this.neNettobeitrag.TabIndex = 0;
			this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
			// 
			// label19
			// 
			this.label19.Location = new System.Drawing.Point(12, 29);
			this.label19.Name = "label19";
			this.label19.Size = new System.Drawing.Size(239, 22);
			this.label19.TabIndex = 0;
			this.label19.Text = "Gewünschter Nettobeitrag pro Monat";
			// 
			// ultraTabControl1
			// 
			this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
			this.ultraTabControl1.Controls.Add(this.utabAGF_VI);
			this.ultraTabControl1.Controls.Add(this.utabAGF_PA);
			this.ultraTabControl1.Location = new System.Drawing.Point(390, 111);
			this.ultraTabControl1.Name = "ultraTabControl1";
			this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.ultraTabControl1.Size = new System.Drawing.Size(390, 248);
			this.ultraTabControl1.TabIndex = 3;
			ultraTab1.Key = "utabAGF_VI";
			ultraTab1.TabPage = this.utabAGF_VI;
			ultraTab1.Text = "bAV-AG-Beitrag - Interessent";
			ultraTab2.Key = "utabAGF_PA";
			ultraTab2.TabPage = this.utabAGF_PA;
			ultraTab2.Text = "bAV-AG-Beitrag - Partner";
			this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
			// 
			// ultraTabSharedControlsPage1
			// 
			this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(386, 222);
			// 
			// chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI
			// 
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Location = new System.Drawing.Point(367, 45);
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI";
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Size = new System.Drawing.Size(15, 22);
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.TabIndex = 316;
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI_CheckedChanged);
			// 
			// lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI
			// 
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Location = new System.Drawing.Point(5, 40);
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI";
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Size = new System.Drawing.Size(307, 30);
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.TabIndex = 315;
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
			// 
			// chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA
			// 
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Location = new System.Drawing.Point(367, 45);
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Name = "chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA";
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Size = new System.Drawing.Size(15, 22);
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.TabIndex = 316;
			this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.CheckedChanged += new System.EventHandler(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA_CheckedChanged);
			// 
			// lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA
			// 
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Location = new System.Drawing.Point(5, 40);
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Name = "lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA";
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Size = new System.Drawing.Size(307, 30);
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.TabIndex = 315;
			this.lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA.Text = "Maximierung des Zuschusses in % der Entgeltumwandlung auf 4% der BBG";
			// 
			// Vorgaben
			// 
			this.Controls.Add(this.ultraTabControl1);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.lblErgebnisAnlagewuensche);
			this.Controls.Add(this.lblEmpfehlenswert);
			this.Controls.Add(this.lblEingeschraenktEmpfehlenswert);
			this.Controls.Add(this.lblNichtEmpfehlenswert);
			this.Controls.Add(this.pcbGeeignet);
			this.Controls.Add(this.pcbBedingtgeeignet);
			this.Controls.Add(this.pcbUngeeignet);
			this.Controls.Add(this.grpBAVWege);
			this.Controls.Add(this.grpPrivateWege);
			this.Controls.Add(this.grpBestehendeVerträge);
			this.Controls.Add(this.chkBestehendeVersorgung);
			this.Name = "Vorgaben";
			this.Size = new System.Drawing.Size(827, 611);
			this.utabAGF_VI.ResumeLayout(false);
			this.panel4.ClientArea.ResumeLayout(false);
			this.panel4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_VI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkWeitergabeVI)).EndInit();
			this.utabAGF_PA.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neVLBeitragArbeitgeber_PA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neFixerZuschussPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkWeitergabePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBAVWege)).EndInit();
			this.grpBAVWege.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkDirektzusage)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkUnterstuetzungskasse)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBAVDirektversicherung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpPrivateWege)).EndInit();
			this.grpPrivateWege.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkKlassischeRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVerträge)).EndInit();
			this.grpBestehendeVerträge.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkBestehendeVersorgung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
			this.groupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
			this.ultraTabControl1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private Infragistics.Win.Misc.UltraGroupBox grpBAVWege;
		private Infragistics.Win.Misc.UltraGroupBox grpPrivateWege;
		private Infragistics.Win.Misc.UltraGroupBox grpBestehendeVerträge;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBAVDirektversicherung;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkDirektzusage;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUnterstuetzungskasse;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKlassischeRente;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBasisrente;
		private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbDirektversicherung;
		private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbDirektzusage;
		private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUnterstuetzungskasse;
		private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbKlassischeRente;
		private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBasisrente;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBestehendeVersorgung;
		public Common_UI.Versorgungssituation.SchichtenBasisBAV schichtenBasis1;
		private Infragistics.Win.Misc.UltraLabel lblEmpfehlenswert;
		private Infragistics.Win.Misc.UltraLabel lblEingeschraenktEmpfehlenswert;
		private Infragistics.Win.Misc.UltraLabel lblNichtEmpfehlenswert;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtgeeignet;
		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
		private Infragistics.Win.Misc.UltraLabel lblErgebnisAnlagewuensche;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Common_UI.Components.Input.CurrencyInput neNettobeitrag;
		private Infragistics.Win.Misc.UltraLabel label19;
		private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAGF_VI;
		private Infragistics.Win.Misc.UltraLabel lblVLAGZuschussVI;
		private Infragistics.Win.Misc.UltraLabel label7;
		private Infragistics.Win.Misc.UltraPanel panel4;
		private System.Windows.Forms.RadioButton rdbVLUmwandlungAGJa_VI;
		private System.Windows.Forms.RadioButton rdbVLUmwandlungAGNein_VI;
		private Common_UI.Components.Input.CurrencyInput neVLBeitragArbeitgeber_VI;
		private Common_UI.Components.Input.PercentageInput neProzentualerArbeitgeberZuschussEntgeltumwandlung_VI;
		private Common_UI.Components.Input.CurrencyInput neFixerZuschussVI;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabeVI;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabAGF_PA;
		private Infragistics.Win.Misc.UltraLabel lblVLAGZuschussPA;
		private Infragistics.Win.Misc.UltraLabel label4;
		private Infragistics.Win.Misc.UltraPanel panel1;
		private System.Windows.Forms.RadioButton rdbVLUmwandlungAGJa_PA;
		private System.Windows.Forms.RadioButton rdbVLUmwandlungAGNein_PA;
		private Common_UI.Components.Input.CurrencyInput neVLBeitragArbeitgeber_PA;
		private Common_UI.Components.Input.PercentageInput neProzentualerArbeitgeberZuschussEntgeltumwandlung_PA;
		private Common_UI.Components.Input.CurrencyInput neFixerZuschussPA;
		private Infragistics.Win.Misc.UltraLabel label5;
		private Infragistics.Win.Misc.UltraLabel label6;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabePA;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI;
		private Infragistics.Win.Misc.UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_VI;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA;
		private Infragistics.Win.Misc.UltraLabel lblBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag_PA;
	}
}
