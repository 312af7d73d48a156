namespace Common_UI.ApplicationFrames
{
	partial class ErfassungVorgabewerte
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlRenteanpassen = new Infragistics.Win.Misc.UltraPanel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.rdbRenteAnpassenNein = new System.Windows.Forms.RadioButton();
			this.rdbRenteAnpassenJa = new System.Windows.Forms.RadioButton();
			this.pnlRente = new Infragistics.Win.Misc.UltraPanel();
			this.lblRente = new Infragistics.Win.Misc.UltraLabel();
			this.neRente = new Common_UI.Components.Input.CurrencyInput();
			this.pnlRentensteigerungVI = new Infragistics.Win.Misc.UltraPanel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.neRentensteigerungVI = new Common_UI.Components.Input.PercentageInput();
			this.pnlPARente = new Infragistics.Win.Misc.UltraPanel();
			this.lblRentePA = new Infragistics.Win.Misc.UltraLabel();
			this.neRentePA = new Common_UI.Components.Input.CurrencyInput();
			this.pnlRentensteigerungPA = new Infragistics.Win.Misc.UltraPanel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.neRentensteigerungPA = new Common_UI.Components.Input.PercentageInput();
			this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
			this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlAblaufleistungAnpassen = new Infragistics.Win.Misc.UltraPanel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.rdbKapitalNein = new System.Windows.Forms.RadioButton();
			this.rdbKapitalJa = new System.Windows.Forms.RadioButton();
			this.pnlAngepartesKapital = new Infragistics.Win.Misc.UltraPanel();
			this.lblKapital = new Infragistics.Win.Misc.UltraLabel();
			this.neKapital = new Common_UI.Components.Input.CurrencyInput();
			this.pnlAngepartesKapitalPA = new Infragistics.Win.Misc.UltraPanel();
			this.lblKapitalPA = new Infragistics.Win.Misc.UltraLabel();
			this.neKapitalPA = new Common_UI.Components.Input.CurrencyInput();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.pnlRenteanpassen.ClientArea.SuspendLayout();
			this.pnlRenteanpassen.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			this.pnlRente.ClientArea.SuspendLayout();
			this.pnlRente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRente)).BeginInit();
			this.pnlRentensteigerungVI.ClientArea.SuspendLayout();
			this.pnlRentensteigerungVI.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentensteigerungVI)).BeginInit();
			this.pnlPARente.ClientArea.SuspendLayout();
			this.pnlPARente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentePA)).BeginInit();
			this.pnlRentensteigerungPA.ClientArea.SuspendLayout();
			this.pnlRentensteigerungPA.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentensteigerungPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
			this.groupBox2.SuspendLayout();
			this.flowLayoutPanel2.ClientArea.SuspendLayout();
			this.flowLayoutPanel2.SuspendLayout();
			this.pnlAblaufleistungAnpassen.ClientArea.SuspendLayout();
			this.pnlAblaufleistungAnpassen.SuspendLayout();
			this.panel2.ClientArea.SuspendLayout();
			this.panel2.SuspendLayout();
			this.pnlAngepartesKapital.ClientArea.SuspendLayout();
			this.pnlAngepartesKapital.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
			this.pnlAngepartesKapitalPA.ClientArea.SuspendLayout();
			this.pnlAngepartesKapitalPA.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalPA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(562, 32);
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(297, 352);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(171, 352);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.flowLayoutPanel1);
			this.groupBox1.Location = new System.Drawing.Point(12, 168);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(538, 168);
			this.groupBox1.TabIndex = 2;
			this.groupBox1.Text = "Rente anpassen";
			// 
			// flowLayoutPanel1
			// 
			//
			// flowLayoutPanel1.ClientArea
			//
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRenteanpassen);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRentensteigerungVI);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPARente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRentensteigerungPA);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(16, 23);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(516, 138);
			this.flowLayoutPanel1.TabIndex = 12;
			// 
			// pnlRenteanpassen
			// 
			//
			// pnlRenteanpassen.ClientArea
			//
			this.pnlRenteanpassen.ClientArea.Controls.Add(this.label2);
			this.pnlRenteanpassen.ClientArea.Controls.Add(this.panel1);
			this.pnlRenteanpassen.Location = new System.Drawing.Point(5, 4);
			this.pnlRenteanpassen.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlRenteanpassen.Name = "pnlRenteanpassen";
			this.pnlRenteanpassen.Size = new System.Drawing.Size(507, 22);
			this.pnlRenteanpassen.TabIndex = 12;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(0, 0);
			this.label2.Margin = new System.Windows.Forms.Padding(0);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(305, 22);
			this.label2.TabIndex = 1;
			this.label2.Text = "Rente anpassen?";
			// 
			// panel1
			// 
			//
			// panel1.ClientArea
			//
			this.panel1.ClientArea.Controls.Add(this.rdbRenteAnpassenNein);
			this.panel1.ClientArea.Controls.Add(this.rdbRenteAnpassenJa);
			this.panel1.Location = new System.Drawing.Point(319, 0);
			this.panel1.Margin = new System.Windows.Forms.Padding(0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(183, 22);
			this.panel1.TabIndex = 0;
			// 
			// rdbRenteAnpassenNein
			// 
			this.rdbRenteAnpassenNein.Location = new System.Drawing.Point(116, 0);
			this.rdbRenteAnpassenNein.Name = "rdbRenteAnpassenNein";
			this.rdbRenteAnpassenNein.Size = new System.Drawing.Size(57, 22);
			this.rdbRenteAnpassenNein.TabIndex = 2;
			this.rdbRenteAnpassenNein.Text = "nein";
			// 
			// rdbRenteAnpassenJa
			// 
			this.rdbRenteAnpassenJa.Location = new System.Drawing.Point(0, 0);
			this.rdbRenteAnpassenJa.Name = "rdbRenteAnpassenJa";
			this.rdbRenteAnpassenJa.Size = new System.Drawing.Size(41, 22);
			this.rdbRenteAnpassenJa.TabIndex = 1;
			this.rdbRenteAnpassenJa.Text = "ja";
			this.rdbRenteAnpassenJa.CheckedChanged += new System.EventHandler(this.rdbRenteAnpassenJa_CheckedChanged);
			// 
			// pnlRente
			// 
			//
			// pnlRente.ClientArea
			//
			this.pnlRente.ClientArea.Controls.Add(this.lblRente);
			this.pnlRente.ClientArea.Controls.Add(this.neRente);
			this.pnlRente.Location = new System.Drawing.Point(5, 30);
			this.pnlRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlRente.Name = "pnlRente";
			this.pnlRente.Size = new System.Drawing.Size(507, 22);
			this.pnlRente.TabIndex = 13;
			// 
			// lblRente
			// 
			this.lblRente.Location = new System.Drawing.Point(0, 0);
			this.lblRente.Margin = new System.Windows.Forms.Padding(0);
			this.lblRente.Name = "lblRente";
			this.lblRente.Size = new System.Drawing.Size(305, 22);
			this.lblRente.TabIndex = 0;
			this.lblRente.Text = "Rente pro Monat zum {0}.Lebensjahr";
			// 
			// neRente
			// 
			appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRente.Appearance = appearance;
			this.neRente.AutoSize = false;
			this.neRente.Location = new System.Drawing.Point(315, 0);
			this.neRente.Margin = new System.Windows.Forms.Padding(0);
			this.neRente.Name = "neRente";
			this.neRente.PromptChar = ' ';
			this.neRente.Size = new System.Drawing.Size(163, 22);
			this.neRente.TabIndex = 1;
			this.neRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRente.Validated += new System.EventHandler(this.neRente_Validated);
			// 
			// pnlRentensteigerungVI
			// 
			//
			// pnlRentensteigerungVI.ClientArea
			//
			this.pnlRentensteigerungVI.ClientArea.Controls.Add(this.label4);
			this.pnlRentensteigerungVI.ClientArea.Controls.Add(this.neRentensteigerungVI);
			this.pnlRentensteigerungVI.Location = new System.Drawing.Point(5, 56);
			this.pnlRentensteigerungVI.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlRentensteigerungVI.Name = "pnlRentensteigerungVI";
			this.pnlRentensteigerungVI.Size = new System.Drawing.Size(507, 22);
			this.pnlRentensteigerungVI.TabIndex = 14;
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(0, 0);
			this.label4.Margin = new System.Windows.Forms.Padding(0);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(305, 22);
			this.label4.TabIndex = 0;
			this.label4.Text = "Rentensteigerung pro Jahr";
			// 
			// neRentensteigerungVI
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRentensteigerungVI.Appearance = appearance2;
			this.neRentensteigerungVI.AutoSize = false;
			this.neRentensteigerungVI.DataFilter = percentageDataFilter1;
			this.neRentensteigerungVI.Location = new System.Drawing.Point(315, 0);
			this.neRentensteigerungVI.Margin = new System.Windows.Forms.Padding(0);
			this.neRentensteigerungVI.MaskInput = "nnn.nn\\%";
			this.neRentensteigerungVI.MaxValue = 100;
			this.neRentensteigerungVI.Name = "neRentensteigerungVI";
			this.neRentensteigerungVI.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRentensteigerungVI.PromptChar = ' ';
			this.neRentensteigerungVI.Size = new System.Drawing.Size(163, 22);
			this.neRentensteigerungVI.TabIndex = 2;
			this.neRentensteigerungVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentensteigerungVI.Validated += new System.EventHandler(this.neRentensteigerungVI_Validated);
			// 
			// pnlPARente
			// 
			//
			// pnlPARente.ClientArea
			//
			this.pnlPARente.ClientArea.Controls.Add(this.lblRentePA);
			this.pnlPARente.ClientArea.Controls.Add(this.neRentePA);
			this.pnlPARente.Location = new System.Drawing.Point(5, 82);
			this.pnlPARente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlPARente.Name = "pnlPARente";
			this.pnlPARente.Size = new System.Drawing.Size(507, 22);
			this.pnlPARente.TabIndex = 16;
			// 
			// lblRentePA
			// 
			this.lblRentePA.Location = new System.Drawing.Point(0, 0);
			this.lblRentePA.Margin = new System.Windows.Forms.Padding(0);
			this.lblRentePA.Name = "lblRentePA";
			this.lblRentePA.Size = new System.Drawing.Size(305, 22);
			this.lblRentePA.TabIndex = 0;
			this.lblRentePA.Text = "Rente pro Monat (Partner) zum {0}.Lebensjahr";
			// 
			// neRentePA
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRentePA.Appearance = appearance3;
			this.neRentePA.AutoSize = false;
			this.neRentePA.Location = new System.Drawing.Point(315, 0);
			this.neRentePA.Margin = new System.Windows.Forms.Padding(0);
			this.neRentePA.Name = "neRentePA";
			this.neRentePA.PromptChar = ' ';
			this.neRentePA.Size = new System.Drawing.Size(163, 22);
			this.neRentePA.TabIndex = 3;
			this.neRentePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentePA.Validated += new System.EventHandler(this.neRentePA_Validated);
			// 
			// pnlRentensteigerungPA
			// 
			//
			// pnlRentensteigerungPA.ClientArea
			//
			this.pnlRentensteigerungPA.ClientArea.Controls.Add(this.label5);
			this.pnlRentensteigerungPA.ClientArea.Controls.Add(this.neRentensteigerungPA);
			this.pnlRentensteigerungPA.Location = new System.Drawing.Point(5, 108);
			this.pnlRentensteigerungPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlRentensteigerungPA.Name = "pnlRentensteigerungPA";
			this.pnlRentensteigerungPA.Size = new System.Drawing.Size(507, 22);
			this.pnlRentensteigerungPA.TabIndex = 17;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(0, 0);
			this.label5.Margin = new System.Windows.Forms.Padding(0);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(305, 22);
			this.label5.TabIndex = 0;
			this.label5.Text = "Rentensteigerung (Partner) pro Jahr";
			// 
			// neRentensteigerungPA
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRentensteigerungPA.Appearance = appearance4;
			this.neRentensteigerungPA.AutoSize = false;
			this.neRentensteigerungPA.DataFilter = percentageDataFilter2;
			this.neRentensteigerungPA.Location = new System.Drawing.Point(315, 0);
			this.neRentensteigerungPA.Margin = new System.Windows.Forms.Padding(0);
			this.neRentensteigerungPA.MaskInput = "nnn.nn\\%";
			this.neRentensteigerungPA.MaxValue = 100;
			this.neRentensteigerungPA.Name = "neRentensteigerungPA";
			this.neRentensteigerungPA.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRentensteigerungPA.PromptChar = ' ';
			this.neRentensteigerungPA.Size = new System.Drawing.Size(163, 22);
			this.neRentensteigerungPA.TabIndex = 4;
			this.neRentensteigerungPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentensteigerungPA.Validated += new System.EventHandler(this.neRentensteigerungPA_Validated);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.flowLayoutPanel2);
			this.groupBox2.Location = new System.Drawing.Point(12, 47);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(538, 110);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.Text = "Ablaufleistung anpassen";
			// 
			// flowLayoutPanel2
			// 
			//
			// flowLayoutPanel2.ClientArea
			//
			this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlAblaufleistungAnpassen);
			this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlAngepartesKapital);
			this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlAngepartesKapitalPA);
			this.flowLayoutPanel2.Location = new System.Drawing.Point(16, 20);
			this.flowLayoutPanel2.Name = "flowLayoutPanel2";
			this.flowLayoutPanel2.Size = new System.Drawing.Size(516, 83);
			this.flowLayoutPanel2.TabIndex = 0;
			// 
			// pnlAblaufleistungAnpassen
			// 
			//
			// pnlAblaufleistungAnpassen.ClientArea
			//
			this.pnlAblaufleistungAnpassen.ClientArea.Controls.Add(this.label3);
			this.pnlAblaufleistungAnpassen.ClientArea.Controls.Add(this.panel2);
			this.pnlAblaufleistungAnpassen.Location = new System.Drawing.Point(5, 4);
			this.pnlAblaufleistungAnpassen.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlAblaufleistungAnpassen.Name = "pnlAblaufleistungAnpassen";
			this.pnlAblaufleistungAnpassen.Size = new System.Drawing.Size(507, 22);
			this.pnlAblaufleistungAnpassen.TabIndex = 12;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(0, 0);
			this.label3.Margin = new System.Windows.Forms.Padding(0);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(305, 22);
			this.label3.TabIndex = 6;
			this.label3.Text = "Ablaufleistung anpassen?";
			// 
			// panel2
			// 
			//
			// panel2.ClientArea
			//
			this.panel2.ClientArea.Controls.Add(this.rdbKapitalNein);
			this.panel2.ClientArea.Controls.Add(this.rdbKapitalJa);
			this.panel2.Location = new System.Drawing.Point(319, 0);
			this.panel2.Margin = new System.Windows.Forms.Padding(0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(183, 22);
			this.panel2.TabIndex = 1;
			// 
			// rdbKapitalNein
			// 
			this.rdbKapitalNein.Location = new System.Drawing.Point(116, 0);
			this.rdbKapitalNein.Name = "rdbKapitalNein";
			this.rdbKapitalNein.Size = new System.Drawing.Size(57, 22);
			this.rdbKapitalNein.TabIndex = 2;
			this.rdbKapitalNein.Text = "nein";
			// 
			// rdbKapitalJa
			// 
			this.rdbKapitalJa.Location = new System.Drawing.Point(0, 0);
			this.rdbKapitalJa.Name = "rdbKapitalJa";
			this.rdbKapitalJa.Size = new System.Drawing.Size(41, 22);
			this.rdbKapitalJa.TabIndex = 1;
			this.rdbKapitalJa.Text = "ja";
			this.rdbKapitalJa.CheckedChanged += new System.EventHandler(this.rdbKapitalJa_CheckedChanged);
			// 
			// pnlAngepartesKapital
			// 
			//
			// pnlAngepartesKapital.ClientArea
			//
			this.pnlAngepartesKapital.ClientArea.Controls.Add(this.lblKapital);
			this.pnlAngepartesKapital.ClientArea.Controls.Add(this.neKapital);
			this.pnlAngepartesKapital.Location = new System.Drawing.Point(5, 30);
			this.pnlAngepartesKapital.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlAngepartesKapital.Name = "pnlAngepartesKapital";
			this.pnlAngepartesKapital.Size = new System.Drawing.Size(507, 22);
			this.pnlAngepartesKapital.TabIndex = 13;
			// 
			// lblKapital
			// 
			this.lblKapital.Location = new System.Drawing.Point(0, 0);
			this.lblKapital.Margin = new System.Windows.Forms.Padding(0);
			this.lblKapital.Name = "lblKapital";
			this.lblKapital.Size = new System.Drawing.Size(305, 22);
			this.lblKapital.TabIndex = 4;
			this.lblKapital.Text = "Angespartes Kapital zum {0}.Lebensjahr";
			// 
			// neKapital
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapital.Appearance = appearance5;
			this.neKapital.AutoSize = false;
			this.neKapital.Location = new System.Drawing.Point(315, 0);
			this.neKapital.Margin = new System.Windows.Forms.Padding(0);
			this.neKapital.Name = "neKapital";
			this.neKapital.PromptChar = ' ';
			this.neKapital.Size = new System.Drawing.Size(163, 22);
			this.neKapital.TabIndex = 2;
			this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
			// 
			// pnlAngepartesKapitalPA
			// 
			//
			// pnlAngepartesKapitalPA.ClientArea
			//
			this.pnlAngepartesKapitalPA.ClientArea.Controls.Add(this.lblKapitalPA);
			this.pnlAngepartesKapitalPA.ClientArea.Controls.Add(this.neKapitalPA);
			this.pnlAngepartesKapitalPA.Location = new System.Drawing.Point(5, 56);
			this.pnlAngepartesKapitalPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 5);
			this.pnlAngepartesKapitalPA.Name = "pnlAngepartesKapitalPA";
			this.pnlAngepartesKapitalPA.Size = new System.Drawing.Size(507, 22);
			this.pnlAngepartesKapitalPA.TabIndex = 14;
			// 
			// lblKapitalPA
			// 
			this.lblKapitalPA.Location = new System.Drawing.Point(0, 0);
			this.lblKapitalPA.Margin = new System.Windows.Forms.Padding(0);
			this.lblKapitalPA.Name = "lblKapitalPA";
			this.lblKapitalPA.Size = new System.Drawing.Size(305, 22);
			this.lblKapitalPA.TabIndex = 4;
			this.lblKapitalPA.Text = "Angespartes Kapital (Partner) zum {0}.Lebensjahr";
			// 
			// neKapitalPA
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalPA.Appearance = appearance6;
			this.neKapitalPA.AutoSize = false;
			this.neKapitalPA.Location = new System.Drawing.Point(315, 0);
			this.neKapitalPA.Margin = new System.Windows.Forms.Padding(0);
			this.neKapitalPA.Name = "neKapitalPA";
			this.neKapitalPA.PromptChar = ' ';
			this.neKapitalPA.Size = new System.Drawing.Size(163, 22);
			this.neKapitalPA.TabIndex = 3;
			this.neKapitalPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKapitalPA.Validated += new System.EventHandler(this.neKapitalPA_Validated);
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.VerticalGap = 4;
			// 
			// ultraFlowLayoutManager2
			// 
			this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
			this.ultraFlowLayoutManager2.VerticalGap = 4;
			// 
			// ErfassungVorgabewerte
			// 
			this.ClientSize = new System.Drawing.Size(562, 381);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.groupBox2);
			this.Name = "ErfassungVorgabewerte";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ErfassungVorgabewerte_FormClosing);
			this.Controls.SetChildIndex(this.groupBox2, 0);
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.pnlRenteanpassen.ClientArea.ResumeLayout(false);
			this.pnlRenteanpassen.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.pnlRente.ClientArea.ResumeLayout(false);
			this.pnlRente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRente)).EndInit();
			this.pnlRentensteigerungVI.ClientArea.ResumeLayout(false);
			this.pnlRentensteigerungVI.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRentensteigerungVI)).EndInit();
			this.pnlPARente.ClientArea.ResumeLayout(false);
			this.pnlPARente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRentePA)).EndInit();
			this.pnlRentensteigerungPA.ClientArea.ResumeLayout(false);
			this.pnlRentensteigerungPA.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neRentensteigerungPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
			this.groupBox2.ResumeLayout(false);
			this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel2.ResumeLayout(false);
			this.pnlAblaufleistungAnpassen.ClientArea.ResumeLayout(false);
			this.pnlAblaufleistungAnpassen.ResumeLayout(false);
			this.panel2.ClientArea.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.pnlAngepartesKapital.ClientArea.ResumeLayout(false);
			this.pnlAngepartesKapital.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
			this.pnlAngepartesKapitalPA.ClientArea.ResumeLayout(false);
			this.pnlAngepartesKapitalPA.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapitalPA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Infragistics.Win.Misc.UltraLabel lblRente;
		private Infragistics.Win.Misc.UltraPanel panel1;
		private Common_UI.Components.Input.CurrencyInput neRente;
		private System.Windows.Forms.RadioButton rdbRenteAnpassenNein;
		private System.Windows.Forms.RadioButton rdbRenteAnpassenJa;
		private Infragistics.Win.Misc.UltraPanel pnlRenteanpassen;
		private Infragistics.Win.Misc.UltraPanel pnlRente;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		private Infragistics.Win.Misc.UltraPanel pnlPARente;
		private Infragistics.Win.Misc.UltraLabel lblRentePA;
		private Common_UI.Components.Input.CurrencyInput neRentePA;
		private Infragistics.Win.Misc.UltraPanel pnlRentensteigerungVI;
		private Infragistics.Win.Misc.UltraLabel label4;
		private Common_UI.Components.Input.PercentageInput neRentensteigerungVI;
		private Infragistics.Win.Misc.UltraPanel pnlRentensteigerungPA;
		private Infragistics.Win.Misc.UltraLabel label5;
		private Common_UI.Components.Input.PercentageInput neRentensteigerungPA;
		private Infragistics.Win.Misc.UltraGroupBox groupBox2;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
		private Infragistics.Win.Misc.UltraPanel pnlAblaufleistungAnpassen;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Infragistics.Win.Misc.UltraPanel panel2;
		private System.Windows.Forms.RadioButton rdbKapitalNein;
		private System.Windows.Forms.RadioButton rdbKapitalJa;
		private Infragistics.Win.Misc.UltraPanel pnlAngepartesKapital;
		private Infragistics.Win.Misc.UltraLabel lblKapital;
		private Common_UI.Components.Input.CurrencyInput neKapital;
		private Infragistics.Win.Misc.UltraPanel pnlAngepartesKapitalPA;
		private Infragistics.Win.Misc.UltraLabel lblKapitalPA;
		private Common_UI.Components.Input.CurrencyInput neKapitalPA;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
	}
}
