namespace Common_UI.CustomControls.VorsorgeErsparnis {
	partial class VorsorgeErsparnisCtrl {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Vom Komponenten-Designer generierter Code
        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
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
			this.neGesamtsteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
			this.infoErhoehungGKV = new Common_UI.ButtonControls.InfoButton();
			this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.tChart1 = new Steema.TeeChart.TChart();
			this.btnGesetzlicheRente = new Infragistics.Win.Misc.UltraButton();
			this.detailAltEinkG = new Common_UI.ButtonControls.DetailButton();
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt = new Common_UI.Components.Input.CurrencyInput();
			this.naSteuerersparnisKVPVBeitraegeGesamt = new Common_UI.Components.Input.CurrencyInput();
			this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.btnKVPVBeitrag = new Infragistics.Win.Misc.UltraButton();
			this.detailBEntlG = new Common_UI.ButtonControls.DetailButton();
			this.naBelastungErhoehungGKVGesamt = new Common_UI.Components.Input.CurrencyInput();
			this.naGesamtersparnisGesamt = new Common_UI.Components.Input.CurrencyInput();
			this.naGesamtersparnisAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
			this.naBelastungErhoehungGKVAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.chkSteuerersparnisBEntlG = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkBelastung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.chkSteuerersparnisAltEinkG = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			((System.ComponentModel.ISupportInitialize)(this.neGesamtsteuerErsparnis)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAlterseinkuenftegesetzGesamt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisKVPVBeitraegeGesamt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naBelastungErhoehungGKVGesamt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtersparnisGesamt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtersparnisAktuellesJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisKVPVBeitraegeAktuellesJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naBelastungErhoehungGKVAktuellesJahr)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr)).BeginInit();
			this.SuspendLayout();
			// 
			// neGesamtsteuerErsparnis
			// 
			this.neGesamtsteuerErsparnis.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neGesamtsteuerErsparnis.Appearance = appearance1;
			this.neGesamtsteuerErsparnis.AutoSize = false;
			this.neGesamtsteuerErsparnis.Location = new System.Drawing.Point(325, 40);
			this.neGesamtsteuerErsparnis.Name = "neGesamtsteuerErsparnis";
			this.neGesamtsteuerErsparnis.PromptChar = ' ';
			this.neGesamtsteuerErsparnis.ReadOnly = true;
			this.neGesamtsteuerErsparnis.Size = new System.Drawing.Size(115, 20);
			this.neGesamtsteuerErsparnis.TabIndex = 301;
			this.neGesamtsteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neGesamtsteuerErsparnis.TabStop = false;
			// 
			// infoErhoehungGKV
			// 
			this.infoErhoehungGKV.BackColor = System.Drawing.Color.Red;
			this.infoErhoehungGKV.ForeColor = System.Drawing.Color.Red;
			this.infoErhoehungGKV.Location = new System.Drawing.Point(492, 103);
			this.infoErhoehungGKV.Name = "infoErhoehungGKV";
			this.infoErhoehungGKV.Size = new System.Drawing.Size(22, 22);
			this.infoErhoehungGKV.TabIndex = 330;
			this.infoErhoehungGKV.TabStop = false;
			this.infoErhoehungGKV.Tag = "infoButton";
			this.infoErhoehungGKV.Click += new System.EventHandler(this.infoErhoehungGKV_Click);
			// 
			// btnLebenserwartung
			// 
			this.btnLebenserwartung.BackColor = System.Drawing.Color.Blue;
			this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
			this.btnLebenserwartung.Location = new System.Drawing.Point(222, 17);
			this.btnLebenserwartung.Name = "btnLebenserwartung";
			this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
			this.btnLebenserwartung.TabIndex = 329;
			this.btnLebenserwartung.TabStop = false;
			this.btnLebenserwartung.Tag = "calcButton";
			this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
			// 
			// panel2
			// 
			this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel2.Location = new System.Drawing.Point(612, 133);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(92, 1);
			this.panel2.TabIndex = 328;
			// 
			// panel1
			// 
			this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel1.Location = new System.Drawing.Point(520, 133);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(85, 1);
			this.panel1.TabIndex = 327;
			// 
			// tChart1
			// 
			this.tChart1.Aspect.ElevationFloat = 345;
			this.tChart1.Aspect.RotationFloat = 345;
			// 
			// 
			// 
			this.tChart1.Axes.Bottom.Automatic = true;
			this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Axes.Depth.Automatic = true;
			this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Axes.DepthTop.Automatic = true;
			this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Axes.Left.Automatic = true;
			this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Left.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Axes.Right.Automatic = true;
			this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Right.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Axes.Top.Automatic = true;
			this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
			this.tChart1.Axes.Top.Grid.ZPosition = 0D;
			// 
			// 
			// 
			this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
			this.tChart1.Legend.Shadow.Visible = true;
			this.tChart1.Legend.Title.Font.Bold = true;
			this.tChart1.Legend.Title.Pen.Visible = false;
			this.tChart1.Location = new System.Drawing.Point(13, 180);
			this.tChart1.Name = "tChart1";
			this.tChart1.Size = new System.Drawing.Size(768, 387);
			this.tChart1.TabIndex = 326;
			// 
			// 
			// 
			this.tChart1.Walls.Back.AutoHide = false;
			// 
			// 
			// 
			this.tChart1.Walls.Bottom.AutoHide = false;
			// 
			// 
			// 
			this.tChart1.Walls.Left.AutoHide = false;
			// 
			// 
			// 
			this.tChart1.Walls.Right.AutoHide = false;
			// 
			// btnGesetzlicheRente
			// 
			this.btnGesetzlicheRente.BackColor = System.Drawing.Color.White;
			this.btnGesetzlicheRente.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnGesetzlicheRente.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			this.btnGesetzlicheRente.Location = new System.Drawing.Point(709, 41);
			this.btnGesetzlicheRente.Name = "btnGesetzlicheRente";
			this.btnGesetzlicheRente.Size = new System.Drawing.Size(86, 25);
			this.btnGesetzlicheRente.TabIndex = 325;
			this.btnGesetzlicheRente.Tag = "buttonDefault";
			this.btnGesetzlicheRente.Text = "ges. Rente";
			this.btnGesetzlicheRente.Click += new System.EventHandler(this.btnGesetzlicheRente_Click);
			// 
			// detailAltEinkG
			// 
			this.detailAltEinkG.BackColor = System.Drawing.Color.Green;
			this.detailAltEinkG.ForeColor = System.Drawing.Color.Green;
			this.detailAltEinkG.Location = new System.Drawing.Point(492, 43);
			this.detailAltEinkG.Name = "detailAltEinkG";
			this.detailAltEinkG.Size = new System.Drawing.Size(22, 22);
			this.detailAltEinkG.TabIndex = 322;
			this.detailAltEinkG.TabStop = false;
			this.detailAltEinkG.Tag = "detailButton";
			this.detailAltEinkG.Click += new System.EventHandler(this.detailAltEinkG_Click);
			// 
			// naSteuerersparnisAlterseinkuenftegesetzGesamt
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.Appearance = appearance2;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.AutoSize = false;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.Location = new System.Drawing.Point(612, 43);
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.Name = "naSteuerersparnisAlterseinkuenftegesetzGesamt";
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.PromptChar = ' ';
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.ReadOnly = true;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.Size = new System.Drawing.Size(92, 22);
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.TabIndex = 321;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSteuerersparnisAlterseinkuenftegesetzGesamt.TabStop = false;
			// 
			// naSteuerersparnisKVPVBeitraegeGesamt
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naSteuerersparnisKVPVBeitraegeGesamt.Appearance = appearance3;
			this.naSteuerersparnisKVPVBeitraegeGesamt.AutoSize = false;
			this.naSteuerersparnisKVPVBeitraegeGesamt.Location = new System.Drawing.Point(612, 73);
			this.naSteuerersparnisKVPVBeitraegeGesamt.Name = "naSteuerersparnisKVPVBeitraegeGesamt";
			this.naSteuerersparnisKVPVBeitraegeGesamt.PromptChar = ' ';
			this.naSteuerersparnisKVPVBeitraegeGesamt.ReadOnly = true;
			this.naSteuerersparnisKVPVBeitraegeGesamt.Size = new System.Drawing.Size(92, 22);
			this.naSteuerersparnisKVPVBeitraegeGesamt.TabIndex = 320;
			this.naSteuerersparnisKVPVBeitraegeGesamt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSteuerersparnisKVPVBeitraegeGesamt.TabStop = false;
			// 
			// toolTip1
			// 
			this.toolTip1.AutomaticDelay = 300;
			// 
			// btnKVPVBeitrag
			// 
			this.btnKVPVBeitrag.BackColor = System.Drawing.Color.White;
			this.btnKVPVBeitrag.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnKVPVBeitrag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			this.btnKVPVBeitrag.Location = new System.Drawing.Point(709, 71);
			this.btnKVPVBeitrag.Name = "btnKVPVBeitrag";
			this.btnKVPVBeitrag.Size = new System.Drawing.Size(86, 25);
			this.btnKVPVBeitrag.TabIndex = 324;
			this.btnKVPVBeitrag.Tag = "buttonDefault";
			this.btnKVPVBeitrag.Text = "KV/PV";
			this.btnKVPVBeitrag.Click += new System.EventHandler(this.btnKVPVBeitrag_Click);
			// 
			// detailBEntlG
			// 
			this.detailBEntlG.BackColor = System.Drawing.Color.Green;
			this.detailBEntlG.ForeColor = System.Drawing.Color.Green;
			this.detailBEntlG.Location = new System.Drawing.Point(492, 73);
			this.detailBEntlG.Name = "detailBEntlG";
			this.detailBEntlG.Size = new System.Drawing.Size(22, 22);
			this.detailBEntlG.TabIndex = 323;
			this.detailBEntlG.TabStop = false;
			this.detailBEntlG.Tag = "detailButton";
			this.detailBEntlG.Click += new System.EventHandler(this.detailBEntlG_Click);
			// 
			// naBelastungErhoehungGKVGesamt
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naBelastungErhoehungGKVGesamt.Appearance = appearance4;
			this.naBelastungErhoehungGKVGesamt.AutoSize = false;
			this.naBelastungErhoehungGKVGesamt.Location = new System.Drawing.Point(612, 103);
			this.naBelastungErhoehungGKVGesamt.Name = "naBelastungErhoehungGKVGesamt";
			this.naBelastungErhoehungGKVGesamt.PromptChar = ' ';
			this.naBelastungErhoehungGKVGesamt.ReadOnly = true;
			this.naBelastungErhoehungGKVGesamt.Size = new System.Drawing.Size(92, 22);
			this.naBelastungErhoehungGKVGesamt.TabIndex = 319;
			this.naBelastungErhoehungGKVGesamt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBelastungErhoehungGKVGesamt.TabStop = false;
			// 
			// naGesamtersparnisGesamt
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naGesamtersparnisGesamt.Appearance = appearance5;
			this.naGesamtersparnisGesamt.AutoSize = false;
			this.naGesamtersparnisGesamt.Location = new System.Drawing.Point(612, 139);
			this.naGesamtersparnisGesamt.Name = "naGesamtersparnisGesamt";
			this.naGesamtersparnisGesamt.PromptChar = ' ';
			this.naGesamtersparnisGesamt.ReadOnly = true;
			this.naGesamtersparnisGesamt.Size = new System.Drawing.Size(92, 22);
			this.naGesamtersparnisGesamt.TabIndex = 318;
			this.naGesamtersparnisGesamt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naGesamtersparnisGesamt.TabStop = false;
			// 
			// naGesamtersparnisAktuellesJahr
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naGesamtersparnisAktuellesJahr.Appearance = appearance6;
			this.naGesamtersparnisAktuellesJahr.AutoSize = false;
			this.naGesamtersparnisAktuellesJahr.Location = new System.Drawing.Point(520, 139);
			this.naGesamtersparnisAktuellesJahr.Name = "naGesamtersparnisAktuellesJahr";
			this.naGesamtersparnisAktuellesJahr.PromptChar = ' ';
			this.naGesamtersparnisAktuellesJahr.ReadOnly = true;
			this.naGesamtersparnisAktuellesJahr.Size = new System.Drawing.Size(85, 22);
			this.naGesamtersparnisAktuellesJahr.TabIndex = 317;
			this.naGesamtersparnisAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naGesamtersparnisAktuellesJahr.TabStop = false;
			// 
			// naSteuerersparnisKVPVBeitraegeAktuellesJahr
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.Appearance = appearance7;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.AutoSize = false;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.Location = new System.Drawing.Point(520, 73);
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.Name = "naSteuerersparnisKVPVBeitraegeAktuellesJahr";
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.PromptChar = ' ';
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.ReadOnly = true;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.Size = new System.Drawing.Size(85, 22);
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.TabIndex = 316;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSteuerersparnisKVPVBeitraegeAktuellesJahr.TabStop = false;
			// 
			// naBelastungErhoehungGKVAktuellesJahr
			// 
			appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naBelastungErhoehungGKVAktuellesJahr.Appearance = appearance8;
			this.naBelastungErhoehungGKVAktuellesJahr.AutoSize = false;
			this.naBelastungErhoehungGKVAktuellesJahr.Location = new System.Drawing.Point(520, 103);
			this.naBelastungErhoehungGKVAktuellesJahr.Name = "naBelastungErhoehungGKVAktuellesJahr";
			this.naBelastungErhoehungGKVAktuellesJahr.PromptChar = ' ';
			this.naBelastungErhoehungGKVAktuellesJahr.ReadOnly = true;
			this.naBelastungErhoehungGKVAktuellesJahr.Size = new System.Drawing.Size(85, 22);
			this.naBelastungErhoehungGKVAktuellesJahr.TabIndex = 315;
			this.naBelastungErhoehungGKVAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naBelastungErhoehungGKVAktuellesJahr.TabStop = false;
			// 
			// naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr
			// 
			appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Appearance = appearance9;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.AutoSize = false;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Location = new System.Drawing.Point(520, 43);
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Name = "naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr";
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.PromptChar = ' ';
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.ReadOnly = true;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.Size = new System.Drawing.Size(85, 22);
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.TabIndex = 314;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr.TabStop = false;
			// 
			// label6
			// 
			this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label6.Location = new System.Drawing.Point(30, 139);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(396, 23);
			this.label6.TabIndex = 313;
			this.label6.Text = "Summe der Ersparnis aus den Vorsorgebeiträgen";
			// 
			// chkSteuerersparnisBEntlG
			// 
			this.chkSteuerersparnisBEntlG.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.chkSteuerersparnisBEntlG.Location = new System.Drawing.Point(13, 73);
			this.chkSteuerersparnisBEntlG.Name = "chkSteuerersparnisBEntlG";
			this.chkSteuerersparnisBEntlG.Size = new System.Drawing.Size(470, 22);
			this.chkSteuerersparnisBEntlG.TabIndex = 312;
			this.chkSteuerersparnisBEntlG.Text = "Steuerersparnis aus Beiträgen zur Kranken-/ Pflegeversicherung (BürgerEntlG) ";
			this.chkSteuerersparnisBEntlG.CheckedChanged += new System.EventHandler(this.chkSteuerersparnisBEntlG_CheckedChanged);
			// 
			// chkBelastung
			// 
			this.chkBelastung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.chkBelastung.Location = new System.Drawing.Point(13, 103);
			this.chkBelastung.Name = "chkBelastung";
			this.chkBelastung.Size = new System.Drawing.Size(470, 22);
			this.chkBelastung.TabIndex = 311;
			this.chkBelastung.Text = "Belastung durch Erhöhung gesetzliche Krankenversicherung ab 2011 ";
			this.chkBelastung.CheckedChanged += new System.EventHandler(this.chkBelastung_CheckedChanged);
			// 
			// label5
			// 
			this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label5.Location = new System.Drawing.Point(709, 17);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(86, 23);
			this.label5.TabIndex = 310;
			this.label5.Text = "Informationen";
			// 
			// label4
			// 
			this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label4.Location = new System.Drawing.Point(612, 7);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(92, 30);
			this.label4.TabIndex = 309;
			this.label4.Text = "Summe bis Rentenbeginn";
			// 
			// label3
			// 
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label3.Location = new System.Drawing.Point(520, 7);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(85, 30);
			this.label3.TabIndex = 308;
			this.label3.Text = "aktuelles Jahr\r\npro Monat";
			// 
			// label2
			// 
			this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label2.Location = new System.Drawing.Point(320, 17);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(58, 23);
			this.label2.TabIndex = 307;
			this.label2.Text = "Jahren";
			// 
			// cbRentenbeginn
			// 
			this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
			this.cbRentenbeginn.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.cbRentenbeginn.Location = new System.Drawing.Point(249, 17);
			this.cbRentenbeginn.Name = "cbRentenbeginn";
			this.cbRentenbeginn.Size = new System.Drawing.Size(60, 21);
			this.cbRentenbeginn.TabIndex = 306;
			this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
			// 
			// label1
			// 
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label1.Location = new System.Drawing.Point(10, 17);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(202, 23);
			this.label1.TabIndex = 305;
			this.label1.Text = "voraussichtlicher Rentenbeginn mit";
			// 
			// chkSteuerersparnisAltEinkG
			// 
			this.chkSteuerersparnisAltEinkG.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.chkSteuerersparnisAltEinkG.Location = new System.Drawing.Point(13, 43);
			this.chkSteuerersparnisAltEinkG.Name = "chkSteuerersparnisAltEinkG";
			this.chkSteuerersparnisAltEinkG.Size = new System.Drawing.Size(470, 22);
			this.chkSteuerersparnisAltEinkG.TabIndex = 304;
			this.chkSteuerersparnisAltEinkG.Text = "Steuerersparnis aus Beiträgen zur {0} (AltEinkG)";
			this.chkSteuerersparnisAltEinkG.CheckedChanged += new System.EventHandler(this.chkSteuerersparnisAltEinkG_CheckedChanged);
			// 
			// VorsorgeErsparnisCtrl
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.infoErhoehungGKV);
			this.Controls.Add(this.btnLebenserwartung);
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.tChart1);
			this.Controls.Add(this.btnGesetzlicheRente);
			this.Controls.Add(this.detailAltEinkG);
			this.Controls.Add(this.naSteuerersparnisAlterseinkuenftegesetzGesamt);
			this.Controls.Add(this.naSteuerersparnisKVPVBeitraegeGesamt);
			this.Controls.Add(this.btnKVPVBeitrag);
			this.Controls.Add(this.detailBEntlG);
			this.Controls.Add(this.naBelastungErhoehungGKVGesamt);
			this.Controls.Add(this.naGesamtersparnisGesamt);
			this.Controls.Add(this.naGesamtersparnisAktuellesJahr);
			this.Controls.Add(this.naSteuerersparnisKVPVBeitraegeAktuellesJahr);
			this.Controls.Add(this.naBelastungErhoehungGKVAktuellesJahr);
			this.Controls.Add(this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr);
			this.Controls.Add(this.label6);
			this.Controls.Add(this.chkSteuerersparnisBEntlG);
			this.Controls.Add(this.chkBelastung);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.cbRentenbeginn);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.chkSteuerersparnisAltEinkG);
			this.Name = "VorsorgeErsparnisCtrl";
			this.Size = new System.Drawing.Size(800, 570);
			((System.ComponentModel.ISupportInitialize)(this.neGesamtsteuerErsparnis)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAlterseinkuenftegesetzGesamt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisKVPVBeitraegeGesamt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naBelastungErhoehungGKVGesamt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtersparnisGesamt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naGesamtersparnisAktuellesJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisKVPVBeitraegeAktuellesJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naBelastungErhoehungGKVAktuellesJahr)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr)).EndInit();
			this.ResumeLayout(false);

        }

		#endregion

		private Common_UI.Components.Input.CurrencyInput neGesamtsteuerErsparnis;
		private Common_UI.ButtonControls.InfoButton infoErhoehungGKV;
		private Common_UI.ButtonControls.CalcButton btnLebenserwartung;
		private Infragistics.Win.Misc.UltraPanel panel2;
		private Infragistics.Win.Misc.UltraPanel panel1;
		private Steema.TeeChart.TChart tChart1;
		private Infragistics.Win.Misc.UltraButton btnGesetzlicheRente;
		private Common_UI.ButtonControls.DetailButton detailAltEinkG;
		private Common_UI.Components.Input.CurrencyInput naSteuerersparnisAlterseinkuenftegesetzGesamt;
		private Common_UI.Components.Input.CurrencyInput naSteuerersparnisKVPVBeitraegeGesamt;
		private System.Windows.Forms.ToolTip toolTip1;
		private Infragistics.Win.Misc.UltraButton btnKVPVBeitrag;
		private Common_UI.ButtonControls.DetailButton detailBEntlG;
		private Common_UI.Components.Input.CurrencyInput naBelastungErhoehungGKVGesamt;
		private Common_UI.Components.Input.CurrencyInput naGesamtersparnisGesamt;
		private Common_UI.Components.Input.CurrencyInput naGesamtersparnisAktuellesJahr;
		private Common_UI.Components.Input.CurrencyInput naSteuerersparnisKVPVBeitraegeAktuellesJahr;
		private Common_UI.Components.Input.CurrencyInput naBelastungErhoehungGKVAktuellesJahr;
		private Common_UI.Components.Input.CurrencyInput naSteuerersparnisAlterseinkuenftegesetzAktuellesJahr;
		private Infragistics.Win.Misc.UltraLabel label6;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerersparnisBEntlG;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBelastung;
		private Infragistics.Win.Misc.UltraLabel label5;
		private Infragistics.Win.Misc.UltraLabel label4;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerersparnisAltEinkG;
	}
}
