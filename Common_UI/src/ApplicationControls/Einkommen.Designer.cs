using System;

namespace Common_UI.ApplicationControls
{
    public partial class Einkommen
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        #region
        protected Infragistics.Win.Misc.UltraGroupBox grpEinkommenVI;
        protected Common_UI.ButtonControls.CalcButton btnViBruttoAktJahr;
        protected Common_UI.Components.Input.CurrencyInput jahresbruttoeinkommenVI;
        protected Infragistics.Win.Misc.UltraLabel lblJahresBruttoVI;

        protected Infragistics.Win.Misc.UltraGroupBox grpSozialversicherungVI;
        public Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung detailmaskeSozialversicherung1;

        protected Infragistics.Win.Misc.UltraPanel pnlPartner;
        protected Infragistics.Win.Misc.UltraGroupBox grpSozialversicherungPartner;
        public Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung detailmaskeSozialversicherung2;
        protected Infragistics.Win.Misc.UltraGroupBox grpEinkommenPartner;
        protected Common_UI.ButtonControls.CalcButton btnPABruttoAktJahr;
        protected Common_UI.Components.Input.CurrencyInput jahresbruttoeinkommenPA;
        protected Infragistics.Win.Misc.UltraLabel lblJahresBruttoPA;

        protected Infragistics.Win.Misc.UltraGroupBox grpNettoeinkommen;
        public Common_UI.DetailmaskeNettoEinkommen.DetailmaskeNettoEinkommen detailmaskeNettoEinkommen1;
        protected Common_UI.ButtonControls.InfoButton btnEinkommenInfoVI;
        protected Common_UI.ButtonControls.InfoButton btnEinkommenInfoPA;
        private Infragistics.Win.Misc.UltraLabel label1;
        public Common_UI.ButtonControls.CalcButton btnEinkommenDetailVI;
        public Common_UI.ButtonControls.CalcButton btnEinkommenDetailPA;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel flPnlEinkommenVI;
        private Infragistics.Win.Misc.UltraPanel flPnlEinkommenPA;
        protected System.Windows.Forms.RadioButton rdbEinkommenDetailVINein;
        protected System.Windows.Forms.RadioButton rdbEinkommenDetailVIJa;
        protected System.Windows.Forms.RadioButton rdbEinkommenDetailPANein;
        protected System.Windows.Forms.RadioButton rdbEinkommenDetailPAJa;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        #endregion

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.grpEinkommenVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.flPnlEinkommenVI = new Infragistics.Win.Misc.UltraPanel();
            this.btnEinkommenInfoVI = new Common_UI.ButtonControls.InfoButton();
            this.btnViBruttoAktJahr = new Common_UI.ButtonControls.CalcButton();
            this.rdbEinkommenDetailVINein = new System.Windows.Forms.RadioButton();
            this.rdbEinkommenDetailVIJa = new System.Windows.Forms.RadioButton();
            this.btnEinkommenDetailVI = new Common_UI.ButtonControls.CalcButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.jahresbruttoeinkommenVI = new Common_UI.Components.Input.CurrencyInput();
            this.lblJahresBruttoVI = new Infragistics.Win.Misc.UltraLabel();
            this.grpSozialversicherungVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailmaskeSozialversicherung1 = new Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung();
            this.pnlPartner = new Infragistics.Win.Misc.UltraPanel();
            this.grpSozialversicherungPartner = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailmaskeSozialversicherung2 = new Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung();
            this.grpEinkommenPartner = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbEinkommenDetailPANein = new System.Windows.Forms.RadioButton();
            this.rdbEinkommenDetailPAJa = new System.Windows.Forms.RadioButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.flPnlEinkommenPA = new Infragistics.Win.Misc.UltraPanel();
            this.btnEinkommenInfoPA = new Common_UI.ButtonControls.InfoButton();
            this.btnPABruttoAktJahr = new Common_UI.ButtonControls.CalcButton();
            this.btnEinkommenDetailPA = new Common_UI.ButtonControls.CalcButton();
            this.jahresbruttoeinkommenPA = new Common_UI.Components.Input.CurrencyInput();
            this.lblJahresBruttoPA = new Infragistics.Win.Misc.UltraLabel();
            this.grpNettoeinkommen = new Infragistics.Win.Misc.UltraGroupBox();
            this.detailmaskeNettoEinkommen1 = new Common_UI.DetailmaskeNettoEinkommen.DetailmaskeNettoEinkommen();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenVI)).BeginInit();
            this.grpEinkommenVI.SuspendLayout();
            this.flPnlEinkommenVI.ClientArea.SuspendLayout();
            this.flPnlEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungVI)).BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.ClientArea.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungPartner)).BeginInit();
            this.grpSozialversicherungPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenPartner)).BeginInit();
            this.grpEinkommenPartner.SuspendLayout();
            this.flPnlEinkommenPA.ClientArea.SuspendLayout();
            this.flPnlEinkommenPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNettoeinkommen)).BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // grpEinkommenVI
            // 
            this.grpEinkommenVI.Controls.Add(this.flPnlEinkommenVI);
            this.grpEinkommenVI.Controls.Add(this.rdbEinkommenDetailVINein);
            this.grpEinkommenVI.Controls.Add(this.rdbEinkommenDetailVIJa);
            this.grpEinkommenVI.Controls.Add(this.btnEinkommenDetailVI);
            this.grpEinkommenVI.Controls.Add(this.label1);
            this.grpEinkommenVI.Controls.Add(this.jahresbruttoeinkommenVI);
            this.grpEinkommenVI.Controls.Add(this.lblJahresBruttoVI);
            this.grpEinkommenVI.Location = new System.Drawing.Point(9, 14);
            this.grpEinkommenVI.Name = "grpEinkommenVI";
            this.grpEinkommenVI.Size = new System.Drawing.Size(397, 115);
            this.grpEinkommenVI.TabIndex = 0;
            this.grpEinkommenVI.Text = "Jahresbruttoeinkommen - Interessent";
            // 
            // flPnlEinkommenVI
            // 
            this.flPnlEinkommenVI.BackColorInternal = System.Drawing.Color.Transparent;
            // 
            // flPnlEinkommenVI.ClientArea
            // 
            this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnEinkommenInfoVI);
            this.flPnlEinkommenVI.ClientArea.Controls.Add(this.btnViBruttoAktJahr);
            this.flPnlEinkommenVI.Location = new System.Drawing.Point(238, 19);
            this.flPnlEinkommenVI.Margin = new System.Windows.Forms.Padding(0);
            this.flPnlEinkommenVI.Name = "flPnlEinkommenVI";
            this.flPnlEinkommenVI.Size = new System.Drawing.Size(46, 22);
            this.flPnlEinkommenVI.TabIndex = 4;
            // 
            // btnEinkommenInfoVI
            // 
            this.btnEinkommenInfoVI.BackColor = System.Drawing.Color.Red;
            this.btnEinkommenInfoVI.ForeColor = System.Drawing.Color.Red;
            this.btnEinkommenInfoVI.Location = new System.Drawing.Point(2, 0);
            this.btnEinkommenInfoVI.Margin = new System.Windows.Forms.Padding(0);
            this.btnEinkommenInfoVI.Name = "btnEinkommenInfoVI";
            this.btnEinkommenInfoVI.Size = new System.Drawing.Size(22, 22);
            this.btnEinkommenInfoVI.TabIndex = 2;
            this.btnEinkommenInfoVI.TabStop = false;
            this.btnEinkommenInfoVI.Tag = "infoButton";
            this.btnEinkommenInfoVI.Click += new System.EventHandler(this.btnEinkommenInfoVI_Click);
            // 
            // btnViBruttoAktJahr
            // 
            this.btnViBruttoAktJahr.BackColor = System.Drawing.Color.Blue;
            this.btnViBruttoAktJahr.ForeColor = System.Drawing.Color.Blue;
            this.btnViBruttoAktJahr.Location = new System.Drawing.Point(24, 0);
            this.btnViBruttoAktJahr.Margin = new System.Windows.Forms.Padding(0);
            this.btnViBruttoAktJahr.Name = "btnViBruttoAktJahr";
            this.btnViBruttoAktJahr.Size = new System.Drawing.Size(22, 22);
            this.btnViBruttoAktJahr.TabIndex = 1;
            this.btnViBruttoAktJahr.TabStop = false;
            this.btnViBruttoAktJahr.Tag = "calcButton";
            this.btnViBruttoAktJahr.Click += new System.EventHandler(this.btnVIBruttoAktJahr_Click);
            // 
            // rdbEinkommenDetailVINein
            // 
            this.rdbEinkommenDetailVINein.Location = new System.Drawing.Point(332, 51);
            this.rdbEinkommenDetailVINein.Name = "rdbEinkommenDetailVINein";
            this.rdbEinkommenDetailVINein.Size = new System.Drawing.Size(58, 22);
            this.rdbEinkommenDetailVINein.TabIndex = 3;
            this.rdbEinkommenDetailVINein.TabStop = true;
            this.rdbEinkommenDetailVINein.Text = "nein";
            // 
            // rdbEinkommenDetailVIJa
            // 
            this.rdbEinkommenDetailVIJa.Location = new System.Drawing.Point(227, 51);
            this.rdbEinkommenDetailVIJa.Name = "rdbEinkommenDetailVIJa";
            this.rdbEinkommenDetailVIJa.Size = new System.Drawing.Size(45, 22);
            this.rdbEinkommenDetailVIJa.TabIndex = 2;
            this.rdbEinkommenDetailVIJa.TabStop = true;
            this.rdbEinkommenDetailVIJa.Text = "ja";
            this.rdbEinkommenDetailVIJa.CheckedChanged += new System.EventHandler(this.rdbEinkommenDetailVIJa_CheckedChanged);
            // 
            // btnEinkommenDetailVI
            // 
            this.btnEinkommenDetailVI.BackColor = System.Drawing.Color.White;
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnEinkommenDetailVI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton;
            this.btnEinkommenDetailVI.ForeColor = System.Drawing.Color.Blue;
            this.btnEinkommenDetailVI.Location = new System.Drawing.Point(238, 80);
            this.btnEinkommenDetailVI.Name = "btnEinkommenDetailVI";
            this.btnEinkommenDetailVI.Size = new System.Drawing.Size(148, 25);
            this.btnEinkommenDetailVI.TabIndex = 4;
            this.btnEinkommenDetailVI.TabStop = false;
            this.btnEinkommenDetailVI.Tag = "calcButtonBig";
            this.btnEinkommenDetailVI.Text = "Einkommen";
            this.btnEinkommenDetailVI.Click += new System.EventHandler(this.btnEinkommenDetailVI_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 51);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(189, 22);
            this.label1.TabIndex = 3;
            this.label1.Text = "Einkommen detailliert erfassen?";
            // 
            // jahresbruttoeinkommenVI
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.jahresbruttoeinkommenVI.Appearance = appearance2;
            this.jahresbruttoeinkommenVI.AutoSize = false;
            this.jahresbruttoeinkommenVI.Location = new System.Drawing.Point(290, 20);
            this.jahresbruttoeinkommenVI.MaskInput = "";
            this.jahresbruttoeinkommenVI.Name = "jahresbruttoeinkommenVI";
            this.jahresbruttoeinkommenVI.PromptChar = ' ';
            this.jahresbruttoeinkommenVI.Size = new System.Drawing.Size(96, 22);
            this.jahresbruttoeinkommenVI.TabIndex = 1;
            this.jahresbruttoeinkommenVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.jahresbruttoeinkommenVI.Validated += new System.EventHandler(this.jahresbruttoeinkommenVI_Validated);
            // 
            // lblJahresBruttoVI
            // 
            this.lblJahresBruttoVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblJahresBruttoVI.Location = new System.Drawing.Point(6, 20);
            this.lblJahresBruttoVI.Name = "lblJahresBruttoVI";
            this.lblJahresBruttoVI.Size = new System.Drawing.Size(278, 22);
            this.lblJahresBruttoVI.TabIndex = 0;
            this.lblJahresBruttoVI.Text = "selbständige/gewerbliche Einkünfte p.a.";
            // 
            // grpSozialversicherungVI
            // 
            this.grpSozialversicherungVI.Controls.Add(this.detailmaskeSozialversicherung1);
            this.grpSozialversicherungVI.Location = new System.Drawing.Point(9, 132);
            this.grpSozialversicherungVI.Name = "grpSozialversicherungVI";
            this.grpSozialversicherungVI.Size = new System.Drawing.Size(397, 111);
            this.grpSozialversicherungVI.TabIndex = 1;
            this.grpSozialversicherungVI.Text = "Sozialversicherung - Interessent";
            // 
            // detailmaskeSozialversicherung1
            // 
            this.detailmaskeSozialversicherung1.BackColor = System.Drawing.Color.Transparent;
            this.detailmaskeSozialversicherung1.Faktor = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.detailmaskeSozialversicherung1.Location = new System.Drawing.Point(3, 18);
            this.detailmaskeSozialversicherung1.Margin = new System.Windows.Forms.Padding(8);
            this.detailmaskeSozialversicherung1.Name = "detailmaskeSozialversicherung1";
            this.detailmaskeSozialversicherung1.Size = new System.Drawing.Size(386, 89);
            this.detailmaskeSozialversicherung1.Style = null;
            this.detailmaskeSozialversicherung1.TabIndex = 5;
            // 
            // pnlPartner
            // 
            this.pnlPartner.BackColorInternal = System.Drawing.Color.Transparent;
            // 
            // pnlPartner.ClientArea
            // 
            this.pnlPartner.ClientArea.Controls.Add(this.grpSozialversicherungPartner);
            this.pnlPartner.ClientArea.Controls.Add(this.grpEinkommenPartner);
            this.pnlPartner.Location = new System.Drawing.Point(391, 3);
            this.pnlPartner.Name = "pnlPartner";
            this.pnlPartner.Size = new System.Drawing.Size(426, 363);
            this.pnlPartner.TabIndex = 3;
            this.pnlPartner.Tag = "ignore";
            // 
            // grpSozialversicherungPartner
            // 
            this.grpSozialversicherungPartner.Controls.Add(this.detailmaskeSozialversicherung2);
            this.grpSozialversicherungPartner.Location = new System.Drawing.Point(22, 129);
            this.grpSozialversicherungPartner.Name = "grpSozialversicherungPartner";
            this.grpSozialversicherungPartner.Size = new System.Drawing.Size(397, 111);
            this.grpSozialversicherungPartner.TabIndex = 5;
            this.grpSozialversicherungPartner.Text = "Sozialversicherung - Partner";
            // 
            // detailmaskeSozialversicherung2
            // 
            this.detailmaskeSozialversicherung2.BackColor = System.Drawing.Color.Transparent;
            this.detailmaskeSozialversicherung2.Faktor = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.detailmaskeSozialversicherung2.Location = new System.Drawing.Point(4, 16);
            this.detailmaskeSozialversicherung2.Name = "detailmaskeSozialversicherung2";
            this.detailmaskeSozialversicherung2.Size = new System.Drawing.Size(387, 91);
            this.detailmaskeSozialversicherung2.Style = null;
            this.detailmaskeSozialversicherung2.TabIndex = 14;
            // 
            // grpEinkommenPartner
            // 
            this.grpEinkommenPartner.Controls.Add(this.rdbEinkommenDetailPANein);
            this.grpEinkommenPartner.Controls.Add(this.rdbEinkommenDetailPAJa);
            this.grpEinkommenPartner.Controls.Add(this.label2);
            this.grpEinkommenPartner.Controls.Add(this.flPnlEinkommenPA);
            this.grpEinkommenPartner.Controls.Add(this.btnEinkommenDetailPA);
            this.grpEinkommenPartner.Controls.Add(this.jahresbruttoeinkommenPA);
            this.grpEinkommenPartner.Controls.Add(this.lblJahresBruttoPA);
            this.grpEinkommenPartner.Location = new System.Drawing.Point(22, 11);
            this.grpEinkommenPartner.Name = "grpEinkommenPartner";
            this.grpEinkommenPartner.Size = new System.Drawing.Size(397, 115);
            this.grpEinkommenPartner.TabIndex = 4;
            this.grpEinkommenPartner.Text = "Jahresbruttoeinkommen - Partner";
            // 
            // rdbEinkommenDetailPANein
            // 
            this.rdbEinkommenDetailPANein.Location = new System.Drawing.Point(334, 51);
            this.rdbEinkommenDetailPANein.Name = "rdbEinkommenDetailPANein";
            this.rdbEinkommenDetailPANein.Size = new System.Drawing.Size(58, 22);
            this.rdbEinkommenDetailPANein.TabIndex = 12;
            this.rdbEinkommenDetailPANein.TabStop = true;
            this.rdbEinkommenDetailPANein.Text = "nein";
            // 
            // rdbEinkommenDetailPAJa
            // 
            this.rdbEinkommenDetailPAJa.Location = new System.Drawing.Point(229, 51);
            this.rdbEinkommenDetailPAJa.Name = "rdbEinkommenDetailPAJa";
            this.rdbEinkommenDetailPAJa.Size = new System.Drawing.Size(45, 22);
            this.rdbEinkommenDetailPAJa.TabIndex = 11;
            this.rdbEinkommenDetailPAJa.TabStop = true;
            this.rdbEinkommenDetailPAJa.Text = "ja";
            this.rdbEinkommenDetailPAJa.CheckedChanged += new System.EventHandler(this.rdbEinkommenDetailPAJa_CheckedChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 51);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(189, 22);
            this.label2.TabIndex = 16;
            this.label2.Text = "Einkommen detailliert erfassen?";
            // 
            // flPnlEinkommenPA.ClientArea
            // 
            this.flPnlEinkommenPA.ClientArea.Controls.Add(this.btnEinkommenInfoPA);
            this.flPnlEinkommenPA.ClientArea.Controls.Add(this.btnPABruttoAktJahr);
            this.flPnlEinkommenPA.Location = new System.Drawing.Point(240, 19);
            this.flPnlEinkommenPA.Margin = new System.Windows.Forms.Padding(0);
            this.flPnlEinkommenPA.Name = "flPnlEinkommenPA";
            this.flPnlEinkommenPA.Size = new System.Drawing.Size(46, 22);
            this.flPnlEinkommenPA.TabIndex = 5;
            // 
            // btnEinkommenInfoPA
            // 
            this.btnEinkommenInfoPA.BackColor = System.Drawing.Color.Red;
            this.btnEinkommenInfoPA.ForeColor = System.Drawing.Color.Red;
            this.btnEinkommenInfoPA.Location = new System.Drawing.Point(2, 0);
            this.btnEinkommenInfoPA.Margin = new System.Windows.Forms.Padding(0);
            this.btnEinkommenInfoPA.Name = "btnEinkommenInfoPA";
            this.btnEinkommenInfoPA.Size = new System.Drawing.Size(22, 22);
            this.btnEinkommenInfoPA.TabIndex = 2;
            this.btnEinkommenInfoPA.TabStop = false;
            this.btnEinkommenInfoPA.Tag = "infoButton";
            this.btnEinkommenInfoPA.Click += new System.EventHandler(this.btnEinkommenInfoPA_Click);
            // 
            // btnPABruttoAktJahr
            // 
            this.btnPABruttoAktJahr.BackColor = System.Drawing.Color.Blue;
            this.btnPABruttoAktJahr.ForeColor = System.Drawing.Color.Blue;
            this.btnPABruttoAktJahr.Location = new System.Drawing.Point(24, 0);
            this.btnPABruttoAktJahr.Margin = new System.Windows.Forms.Padding(0);
            this.btnPABruttoAktJahr.Name = "btnPABruttoAktJahr";
            this.btnPABruttoAktJahr.Size = new System.Drawing.Size(22, 22);
            this.btnPABruttoAktJahr.TabIndex = 1;
            this.btnPABruttoAktJahr.TabStop = false;
            this.btnPABruttoAktJahr.Tag = "calcButton";
            this.btnPABruttoAktJahr.Click += new System.EventHandler(this.btnPABruttoAktJahr_Click);
            // 
            // btnEinkommenDetailPA
            // 
            this.btnEinkommenDetailPA.BackColor = System.Drawing.Color.White;
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnEinkommenDetailPA.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton;
            this.btnEinkommenDetailPA.ForeColor = System.Drawing.Color.Blue;
            this.btnEinkommenDetailPA.Location = new System.Drawing.Point(240, 80);
            this.btnEinkommenDetailPA.Name = "btnEinkommenDetailPA";
            this.btnEinkommenDetailPA.Size = new System.Drawing.Size(148, 25);
            this.btnEinkommenDetailPA.TabIndex = 13;
            this.btnEinkommenDetailPA.TabStop = false;
            this.btnEinkommenDetailPA.Tag = "calcButtonBig";
            this.btnEinkommenDetailPA.Text = "Einkommen";
            this.btnEinkommenDetailPA.Click += new System.EventHandler(this.btnEinkommenDetailPA_Click);
            // 
            // jahresbruttoeinkommenPA
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.jahresbruttoeinkommenPA.Appearance = appearance1;
            this.jahresbruttoeinkommenPA.AutoSize = false;
            this.jahresbruttoeinkommenPA.Location = new System.Drawing.Point(292, 20);
            this.jahresbruttoeinkommenPA.Name = "jahresbruttoeinkommenPA";
            this.jahresbruttoeinkommenPA.PromptChar = ' ';
            this.jahresbruttoeinkommenPA.Size = new System.Drawing.Size(96, 22);
            this.jahresbruttoeinkommenPA.TabIndex = 10;
            this.jahresbruttoeinkommenPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.jahresbruttoeinkommenPA.Validated += new System.EventHandler(this.jahresbruttoeinkommenPA_Validated);
            // 
            // lblJahresBruttoPA
            // 
            this.lblJahresBruttoPA.Location = new System.Drawing.Point(6, 20);
            this.lblJahresBruttoPA.Name = "lblJahresBruttoPA";
            this.lblJahresBruttoPA.Size = new System.Drawing.Size(277, 22);
            this.lblJahresBruttoPA.TabIndex = 0;
            this.lblJahresBruttoPA.Text = "selbständige/gewerbliche Einkünfte p.a.";
            // 
            // grpNettoeinkommen
            // 
            this.grpNettoeinkommen.Controls.Add(this.detailmaskeNettoEinkommen1);
            this.grpNettoeinkommen.Location = new System.Drawing.Point(9, 246);
            this.grpNettoeinkommen.Name = "grpNettoeinkommen";
            this.grpNettoeinkommen.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.grpNettoeinkommen.Size = new System.Drawing.Size(397, 180);
            this.grpNettoeinkommen.TabIndex = 2;
            this.grpNettoeinkommen.Text = "Aktuelles Nettoeinkommen";
            // 
            // detailmaskeNettoEinkommen1
            // 
            this.detailmaskeNettoEinkommen1.Location = new System.Drawing.Point(4, 19);
            this.detailmaskeNettoEinkommen1.Name = "detailmaskeNettoEinkommen1";
            this.detailmaskeNettoEinkommen1.showButtonDetailSozialversicherung = true;
            this.detailmaskeNettoEinkommen1.showButtonDetailSteuern = true;
            this.detailmaskeNettoEinkommen1.Size = new System.Drawing.Size(384, 155);
            this.detailmaskeNettoEinkommen1.Style = null;
            this.detailmaskeNettoEinkommen1.TabIndex = 0;
            this.detailmaskeNettoEinkommen1.TabStop = false;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flPnlEinkommenVI.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Right;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.VerticalGap = 0;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flPnlEinkommenPA.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Right;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.VerticalGap = 0;
            // 
            // Einkommen
            // 
            this.Controls.Add(this.grpEinkommenVI);
            this.Controls.Add(this.grpSozialversicherungVI);
            this.Controls.Add(this.grpNettoeinkommen);
            this.Controls.Add(this.pnlPartner);
            this.Name = "Einkommen";
            this.Size = new System.Drawing.Size(891, 625);
            this.Load += new System.EventHandler(this.Einkommen_Load);
            this.SizeChanged += new System.EventHandler(this.Einkommen_SizeChanged);
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenVI)).EndInit();
            this.grpEinkommenVI.ResumeLayout(false);
            this.flPnlEinkommenVI.ClientArea.ResumeLayout(false);
            this.flPnlEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungVI)).EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ClientArea.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungPartner)).EndInit();
            this.grpSozialversicherungPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenPartner)).EndInit();
            this.grpEinkommenPartner.ResumeLayout(false);
            this.flPnlEinkommenPA.ClientArea.ResumeLayout(false);
            this.flPnlEinkommenPA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNettoeinkommen)).EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
