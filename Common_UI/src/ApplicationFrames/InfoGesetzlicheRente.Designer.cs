namespace Common_UI.ApplicationFrames
{
    partial class InfoGesetzlicheRente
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
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.tChart1 = new Steema.TeeChart.TChart();
            this.pnlPA = new Infragistics.Win.Misc.UltraPanel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.calcGesetzlicheAltersrentePA = new Common_UI.ButtonControls.CalcButton();
            this.naGesetzlicheAltersrentePA = new Common_UI.Components.Input.CurrencyInput();
            this.calcGesetzlicheAltersrenteVI = new Common_UI.ButtonControls.CalcButton();
            this.naGesetzlicheAltersrenteVI = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnZusatzinfo = new Infragistics.Win.Misc.UltraButton();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoErsparnisSteuerpflichtigeAnteileAb2005 = new Common_UI.ButtonControls.InfoButton();
            this.infoErsparnisErtragsanteileBis2004 = new Common_UI.ButtonControls.InfoButton();
            this.naNettorenteNachAltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.naNettorenteVorAltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.naSteuerbelastungNachAltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.naSteuerbelastungVorAltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.naKVPVNachAlteinKG = new Common_UI.Components.Input.CurrencyInput();
            this.naKVPVVorAlteinKG = new Common_UI.Components.Input.CurrencyInput();
            this.naGesetzlicheAltersrenteNachAlteinKG = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.naGesetzlicheAltersrenteVorAlteinKG = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.pnlPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrentePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteVI)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettorenteNachAltEinkG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettorenteVorAltEinkG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbelastungNachAltEinkG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbelastungVorAltEinkG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKVPVNachAlteinKG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKVPVVorAlteinKG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteNachAlteinKG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteVorAlteinKG)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.None;
            this.pnlHeader.Size = new System.Drawing.Size(1000, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(179, 13);
            this.lblTitel.Text = "Besteuerung der gesetzlichen Rente";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(675, 495);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(450, 489);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.tChart1);
            this.groupBox1.Controls.Add(this.pnlPA);
            this.groupBox1.Controls.Add(this.calcGesetzlicheAltersrenteVI);
            this.groupBox1.Controls.Add(this.naGesetzlicheAltersrenteVI);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(12, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(516, 445);
            this.groupBox1.TabIndex = 32;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Besteuerung der gesetzlichen Rente";
            // 
            // tChart1
            // 
            this.tChart1.Aspect.ElevationFloat = 345D;
            this.tChart1.Aspect.RotationFloat = 345D;
            this.tChart1.Axes.Bottom.Automatic = true;
            this.tChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChart1.Axes.Depth.Automatic = true;
            this.tChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Depth.Grid.ZPosition = 0D;
            this.tChart1.Axes.DepthTop.Automatic = true;
            this.tChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChart1.Axes.Left.Automatic = true;
            this.tChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Left.Grid.ZPosition = 0D;
            this.tChart1.Axes.Right.Automatic = true;
            this.tChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Right.Grid.ZPosition = 0D;
            this.tChart1.Axes.Top.Automatic = true;
            this.tChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChart1.Axes.Top.Grid.ZPosition = 0D;
            this.tChart1.Header.Lines = new string[] {
        "TeeChart"};
            this.tChart1.Legend.Shadow.Visible = true;
            this.tChart1.Legend.Title.Font.Bold = true;
            this.tChart1.Legend.Title.Pen.Visible = false;
            this.tChart1.Location = new System.Drawing.Point(21, 73);
            this.tChart1.Name = "tChart1";
            this.tChart1.Size = new System.Drawing.Size(484, 366);
            this.tChart1.TabIndex = 32;
            this.tChart1.Walls.Back.AutoHide = false;
            this.tChart1.Walls.Bottom.AutoHide = false;
            this.tChart1.Walls.Left.AutoHide = false;
            this.tChart1.Walls.Right.AutoHide = false;
            // 
            // pnlPA
            // 
            // 
            // pnlPA.ClientArea
            // 
            this.pnlPA.ClientArea.Controls.Add(this.label4);
            this.pnlPA.ClientArea.Controls.Add(this.calcGesetzlicheAltersrentePA);
            this.pnlPA.ClientArea.Controls.Add(this.naGesetzlicheAltersrentePA);
            this.pnlPA.Location = new System.Drawing.Point(367, 0);
            this.pnlPA.Name = "pnlPA";
            this.pnlPA.Size = new System.Drawing.Size(138, 67);
            this.pnlPA.TabIndex = 31;
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(28, 15);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(85, 22);
            this.label4.TabIndex = 26;
            this.label4.Text = "Partner";
            // 
            // calcGesetzlicheAltersrentePA
            // 
            this.calcGesetzlicheAltersrentePA.BackColor = System.Drawing.Color.Blue;
            this.calcGesetzlicheAltersrentePA.ForeColor = System.Drawing.Color.Blue;
            this.calcGesetzlicheAltersrentePA.Location = new System.Drawing.Point(0, 44);
            this.calcGesetzlicheAltersrentePA.Name = "calcGesetzlicheAltersrentePA";
            this.calcGesetzlicheAltersrentePA.Size = new System.Drawing.Size(22, 22);
            this.calcGesetzlicheAltersrentePA.TabIndex = 30;
            this.calcGesetzlicheAltersrentePA.TabStop = false;
            this.calcGesetzlicheAltersrentePA.Tag = "calcButton";
            this.calcGesetzlicheAltersrentePA.Click += new System.EventHandler(this.calcGesetzlicheAltersrentePA_Click);
            // 
            // naGesetzlicheAltersrentePA
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheAltersrentePA.Appearance = appearance1;
            this.naGesetzlicheAltersrentePA.AutoSize = false;
            this.naGesetzlicheAltersrentePA.Location = new System.Drawing.Point(28, 44);
            this.naGesetzlicheAltersrentePA.Name = "naGesetzlicheAltersrentePA";
            this.naGesetzlicheAltersrentePA.PromptChar = ' ';
            this.naGesetzlicheAltersrentePA.ReadOnly = true;
            this.naGesetzlicheAltersrentePA.Size = new System.Drawing.Size(92, 22);
            this.naGesetzlicheAltersrentePA.TabIndex = 28;
            this.naGesetzlicheAltersrentePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheAltersrentePA.TabStop = false;
            // 
            // calcGesetzlicheAltersrenteVI
            // 
            this.calcGesetzlicheAltersrenteVI.BackColor = System.Drawing.Color.Blue;
            this.calcGesetzlicheAltersrenteVI.ForeColor = System.Drawing.Color.Blue;
            this.calcGesetzlicheAltersrenteVI.Location = new System.Drawing.Point(221, 44);
            this.calcGesetzlicheAltersrenteVI.Name = "calcGesetzlicheAltersrenteVI";
            this.calcGesetzlicheAltersrenteVI.Size = new System.Drawing.Size(22, 22);
            this.calcGesetzlicheAltersrenteVI.TabIndex = 29;
            this.calcGesetzlicheAltersrenteVI.TabStop = false;
            this.calcGesetzlicheAltersrenteVI.Tag = "calcButton";
            this.calcGesetzlicheAltersrenteVI.Click += new System.EventHandler(this.calcGesetzlicheAltersrenteVI_Click);
            // 
            // naGesetzlicheAltersrenteVI
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheAltersrenteVI.Appearance = appearance2;
            this.naGesetzlicheAltersrenteVI.AutoSize = false;
            this.naGesetzlicheAltersrenteVI.Location = new System.Drawing.Point(249, 44);
            this.naGesetzlicheAltersrenteVI.Name = "naGesetzlicheAltersrenteVI";
            this.naGesetzlicheAltersrenteVI.PromptChar = ' ';
            this.naGesetzlicheAltersrenteVI.ReadOnly = true;
            this.naGesetzlicheAltersrenteVI.Size = new System.Drawing.Size(85, 22);
            this.naGesetzlicheAltersrenteVI.TabIndex = 27;
            this.naGesetzlicheAltersrenteVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheAltersrenteVI.TabStop = false;
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(249, 15);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(85, 22);
            this.label3.TabIndex = 25;
            this.label3.Text = "Interessent";
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(18, 44);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(197, 23);
            this.label1.TabIndex = 24;
            this.label1.Text = "Geschätzte gesetzliche Rente";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnZusatzinfo);
            this.groupBox2.Controls.Add(this.label10);
            this.groupBox2.Location = new System.Drawing.Point(535, 222);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(450, 78);
            this.groupBox2.TabIndex = 33;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Informationen zum AltEinkG";
            // 
            // btnZusatzinfo
            // 
            this.btnZusatzinfo.BackColor = System.Drawing.Color.White;
            this.btnZusatzinfo.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnZusatzinfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnZusatzinfo.Location = new System.Drawing.Point(293, 28);
            this.btnZusatzinfo.Name = "btnZusatzinfo";
            this.btnZusatzinfo.Size = new System.Drawing.Size(146, 25);
            this.btnZusatzinfo.TabIndex = 33;
            this.btnZusatzinfo.Tag = "buttonDefault";
            this.btnZusatzinfo.Text = "Zusatzinformationen";
            this.btnZusatzinfo.Click += new System.EventHandler(this.btnZusatzinfo_Click);
            // 
            // label10
            // 
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.Location = new System.Drawing.Point(6, 28);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(246, 25);
            this.label10.TabIndex = 32;
            this.label10.Text = "Weitere Informationen zum AltEinkG";
            // 
            // toolTip1
            // 
            this.toolTip1.AutomaticDelay = 300;
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.infoErsparnisSteuerpflichtigeAnteileAb2005);
            this.groupBox3.Controls.Add(this.infoErsparnisErtragsanteileBis2004);
            this.groupBox3.Controls.Add(this.naNettorenteNachAltEinkG);
            this.groupBox3.Controls.Add(this.naNettorenteVorAltEinkG);
            this.groupBox3.Controls.Add(this.naSteuerbelastungNachAltEinkG);
            this.groupBox3.Controls.Add(this.naSteuerbelastungVorAltEinkG);
            this.groupBox3.Controls.Add(this.naKVPVNachAlteinKG);
            this.groupBox3.Controls.Add(this.naKVPVVorAlteinKG);
            this.groupBox3.Controls.Add(this.naGesetzlicheAltersrenteNachAlteinKG);
            this.groupBox3.Controls.Add(this.label9);
            this.groupBox3.Controls.Add(this.panel1);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Controls.Add(this.label7);
            this.groupBox3.Controls.Add(this.label6);
            this.groupBox3.Controls.Add(this.naGesetzlicheAltersrenteVorAlteinKG);
            this.groupBox3.Controls.Add(this.label2);
            this.groupBox3.Controls.Add(this.label5);
            this.groupBox3.Location = new System.Drawing.Point(535, 38);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(450, 178);
            this.groupBox3.TabIndex = 34;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Berechnung der Nettorente";
            // 
            // infoErsparnisSteuerpflichtigeAnteileAb2005
            // 
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.BackColor = System.Drawing.Color.Red;
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.ForeColor = System.Drawing.Color.Red;
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Location = new System.Drawing.Point(326, 104);
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Name = "infoErsparnisSteuerpflichtigeAnteileAb2005";
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Size = new System.Drawing.Size(22, 22);
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.TabIndex = 44;
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.TabStop = false;
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Tag = "infoButton";
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Text = "infoButton2";
            this.infoErsparnisSteuerpflichtigeAnteileAb2005.Click += new System.EventHandler(this.infoErsparnisSteuerpflichtigeAnteileAb2005_Click);
            // 
            // infoErsparnisErtragsanteileBis2004
            // 
            this.infoErsparnisErtragsanteileBis2004.BackColor = System.Drawing.Color.Red;
            this.infoErsparnisErtragsanteileBis2004.ForeColor = System.Drawing.Color.Red;
            this.infoErsparnisErtragsanteileBis2004.Location = new System.Drawing.Point(209, 104);
            this.infoErsparnisErtragsanteileBis2004.Name = "infoErsparnisErtragsanteileBis2004";
            this.infoErsparnisErtragsanteileBis2004.Size = new System.Drawing.Size(22, 22);
            this.infoErsparnisErtragsanteileBis2004.TabIndex = 43;
            this.infoErsparnisErtragsanteileBis2004.TabStop = false;
            this.infoErsparnisErtragsanteileBis2004.Tag = "infoButton";
            this.infoErsparnisErtragsanteileBis2004.Text = "infoButton1";
            this.infoErsparnisErtragsanteileBis2004.Click += new System.EventHandler(this.infoErsparnisErtragsanteileBis2004_Click);
            // 
            // naNettorenteNachAltEinkG
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettorenteNachAltEinkG.Appearance = appearance3;
            this.naNettorenteNachAltEinkG.AutoSize = false;
            this.naNettorenteNachAltEinkG.Location = new System.Drawing.Point(354, 145);
            this.naNettorenteNachAltEinkG.Name = "naNettorenteNachAltEinkG";
            this.naNettorenteNachAltEinkG.PromptChar = ' ';
            this.naNettorenteNachAltEinkG.ReadOnly = true;
            this.naNettorenteNachAltEinkG.Size = new System.Drawing.Size(85, 20);
            this.naNettorenteNachAltEinkG.TabIndex = 42;
            this.naNettorenteNachAltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettorenteNachAltEinkG.TabStop = false;
            // 
            // naNettorenteVorAltEinkG
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettorenteVorAltEinkG.Appearance = appearance4;
            this.naNettorenteVorAltEinkG.AutoSize = false;
            this.naNettorenteVorAltEinkG.Location = new System.Drawing.Point(237, 145);
            this.naNettorenteVorAltEinkG.Name = "naNettorenteVorAltEinkG";
            this.naNettorenteVorAltEinkG.PromptChar = ' ';
            this.naNettorenteVorAltEinkG.ReadOnly = true;
            this.naNettorenteVorAltEinkG.Size = new System.Drawing.Size(85, 20);
            this.naNettorenteVorAltEinkG.TabIndex = 41;
            this.naNettorenteVorAltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettorenteVorAltEinkG.TabStop = false;
            // 
            // naSteuerbelastungNachAltEinkG
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerbelastungNachAltEinkG.Appearance = appearance5;
            this.naSteuerbelastungNachAltEinkG.AutoSize = false;
            this.naSteuerbelastungNachAltEinkG.Location = new System.Drawing.Point(354, 104);
            this.naSteuerbelastungNachAltEinkG.Name = "naSteuerbelastungNachAltEinkG";
            this.naSteuerbelastungNachAltEinkG.PromptChar = ' ';
            this.naSteuerbelastungNachAltEinkG.ReadOnly = true;
            this.naSteuerbelastungNachAltEinkG.Size = new System.Drawing.Size(85, 20);
            this.naSteuerbelastungNachAltEinkG.TabIndex = 40;
            this.naSteuerbelastungNachAltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerbelastungNachAltEinkG.TabStop = false;
            // 
            // naSteuerbelastungVorAltEinkG
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerbelastungVorAltEinkG.Appearance = appearance6;
            this.naSteuerbelastungVorAltEinkG.AutoSize = false;
            this.naSteuerbelastungVorAltEinkG.Location = new System.Drawing.Point(237, 104);
            this.naSteuerbelastungVorAltEinkG.Name = "naSteuerbelastungVorAltEinkG";
            this.naSteuerbelastungVorAltEinkG.PromptChar = ' ';
            this.naSteuerbelastungVorAltEinkG.ReadOnly = true;
            this.naSteuerbelastungVorAltEinkG.Size = new System.Drawing.Size(85, 20);
            this.naSteuerbelastungVorAltEinkG.TabIndex = 39;
            this.naSteuerbelastungVorAltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerbelastungVorAltEinkG.TabStop = false;
            // 
            // naKVPVNachAlteinKG
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKVPVNachAlteinKG.Appearance = appearance7;
            this.naKVPVNachAlteinKG.AutoSize = false;
            this.naKVPVNachAlteinKG.Location = new System.Drawing.Point(354, 74);
            this.naKVPVNachAlteinKG.Name = "naKVPVNachAlteinKG";
            this.naKVPVNachAlteinKG.PromptChar = ' ';
            this.naKVPVNachAlteinKG.ReadOnly = true;
            this.naKVPVNachAlteinKG.Size = new System.Drawing.Size(85, 20);
            this.naKVPVNachAlteinKG.TabIndex = 38;
            this.naKVPVNachAlteinKG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKVPVNachAlteinKG.TabStop = false;
            // 
            // naKVPVVorAlteinKG
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKVPVVorAlteinKG.Appearance = appearance8;
            this.naKVPVVorAlteinKG.AutoSize = false;
            this.naKVPVVorAlteinKG.Location = new System.Drawing.Point(237, 74);
            this.naKVPVVorAlteinKG.Name = "naKVPVVorAlteinKG";
            this.naKVPVVorAlteinKG.PromptChar = ' ';
            this.naKVPVVorAlteinKG.ReadOnly = true;
            this.naKVPVVorAlteinKG.Size = new System.Drawing.Size(85, 20);
            this.naKVPVVorAlteinKG.TabIndex = 37;
            this.naKVPVVorAlteinKG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKVPVVorAlteinKG.TabStop = false;
            // 
            // naGesetzlicheAltersrenteNachAlteinKG
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheAltersrenteNachAlteinKG.Appearance = appearance9;
            this.naGesetzlicheAltersrenteNachAlteinKG.AutoSize = false;
            this.naGesetzlicheAltersrenteNachAlteinKG.Location = new System.Drawing.Point(354, 45);
            this.naGesetzlicheAltersrenteNachAlteinKG.Name = "naGesetzlicheAltersrenteNachAlteinKG";
            this.naGesetzlicheAltersrenteNachAlteinKG.PromptChar = ' ';
            this.naGesetzlicheAltersrenteNachAlteinKG.ReadOnly = true;
            this.naGesetzlicheAltersrenteNachAlteinKG.Size = new System.Drawing.Size(85, 20);
            this.naGesetzlicheAltersrenteNachAlteinKG.TabIndex = 36;
            this.naGesetzlicheAltersrenteNachAlteinKG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheAltersrenteNachAlteinKG.TabStop = false;
            // 
            // label9
            // 
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.Location = new System.Drawing.Point(354, 16);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(85, 22);
            this.label9.TabIndex = 35;
            this.label9.Text = "nach AltEinkG";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(6, 134);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(433, 1);
            this.panel1.TabIndex = 34;
            // 
            // label8
            // 
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(6, 145);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(197, 23);
            this.label8.TabIndex = 33;
            this.label8.Text = "= Nettorente pro Monat";
            // 
            // label7
            // 
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(6, 74);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(197, 23);
            this.label7.TabIndex = 32;
            this.label7.Text = "abzgl. KV/PV pro Monat";
            // 
            // label6
            // 
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(6, 104);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(197, 23);
            this.label6.TabIndex = 31;
            this.label6.Text = "abzgl. Steuerbelastung pro Monat";
            // 
            // naGesetzlicheAltersrenteVorAlteinKG
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesetzlicheAltersrenteVorAlteinKG.Appearance = appearance10;
            this.naGesetzlicheAltersrenteVorAlteinKG.AutoSize = false;
            this.naGesetzlicheAltersrenteVorAlteinKG.Location = new System.Drawing.Point(237, 44);
            this.naGesetzlicheAltersrenteVorAlteinKG.Name = "naGesetzlicheAltersrenteVorAlteinKG";
            this.naGesetzlicheAltersrenteVorAlteinKG.PromptChar = ' ';
            this.naGesetzlicheAltersrenteVorAlteinKG.ReadOnly = true;
            this.naGesetzlicheAltersrenteVorAlteinKG.Size = new System.Drawing.Size(85, 20);
            this.naGesetzlicheAltersrenteVorAlteinKG.TabIndex = 30;
            this.naGesetzlicheAltersrenteVorAlteinKG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesetzlicheAltersrenteVorAlteinKG.TabStop = false;
            // 
            // label2
            // 
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(237, 15);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(85, 22);
            this.label2.TabIndex = 29;
            this.label2.Text = "vor AltEinkG";
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(6, 44);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(197, 23);
            this.label5.TabIndex = 28;
            this.label5.Text = "gesetzl. Altersrente pro Monat";
            // 
            // InfoGesetzlicheRente
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(1000, 522);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.groupBox2);
            this.Name = "InfoGesetzlicheRente";
            this.Text = "InfoGesetzlicheRente";
            this.Titel = "Besteuerung der gesetzlichen Rente";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.InfoGesetzlicheRente_FormClosing);
            this.Controls.SetChildIndex(this.groupBox2, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.groupBox3, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.pnlPA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrentePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteVI)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettorenteNachAltEinkG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettorenteVorAltEinkG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbelastungNachAltEinkG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerbelastungVorAltEinkG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKVPVNachAlteinKG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKVPVVorAlteinKG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteNachAlteinKG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesetzlicheAltersrenteVorAlteinKG)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Common_UI.Components.Input.CurrencyInput naGesetzlicheAltersrentePA;
        private Common_UI.Components.Input.CurrencyInput naGesetzlicheAltersrenteVI;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Steema.TeeChart.TChart tChart1;
        private Infragistics.Win.Misc.UltraPanel pnlPA;
        private Common_UI.ButtonControls.CalcButton calcGesetzlicheAltersrentePA;
        private Common_UI.ButtonControls.CalcButton calcGesetzlicheAltersrenteVI;
        private System.Windows.Forms.ToolTip toolTip1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Common_UI.Components.Input.CurrencyInput naKVPVNachAlteinKG;
        private Common_UI.Components.Input.CurrencyInput naKVPVVorAlteinKG;
        private Common_UI.Components.Input.CurrencyInput naGesetzlicheAltersrenteNachAlteinKG;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Common_UI.Components.Input.CurrencyInput naGesetzlicheAltersrenteVorAlteinKG;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.Components.Input.CurrencyInput naNettorenteNachAltEinkG;
        private Common_UI.Components.Input.CurrencyInput naNettorenteVorAltEinkG;
        private Common_UI.Components.Input.CurrencyInput naSteuerbelastungNachAltEinkG;
        private Common_UI.Components.Input.CurrencyInput naSteuerbelastungVorAltEinkG;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraButton btnZusatzinfo;
        private Common_UI.ButtonControls.InfoButton infoErsparnisSteuerpflichtigeAnteileAb2005;
        private Common_UI.ButtonControls.InfoButton infoErsparnisErtragsanteileBis2004;
    }
}
