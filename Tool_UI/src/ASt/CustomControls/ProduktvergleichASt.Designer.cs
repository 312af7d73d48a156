namespace Tool_UI.ASt.CustomControls
{
	partial class ProduktvergleichASt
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
			if(disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}


		#region Component Designer generated code

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter6 = new Common_UI.Components.Input.PercentageDataFilter();
			Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter percentageDataFilter7 = new Common_UI.Components.Input.PercentageDataFilter();
			this.pnlTop = new Infragistics.Win.Misc.UltraPanel();
			this.lblProduktvergleich = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.lblKapitalNachSteuer = new Infragistics.Win.Misc.UltraLabel();
			this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
			this.lblKapitalVorSteuer = new Infragistics.Win.Misc.UltraLabel();
			this.lblBruttoBeitragJetzt = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoBasisrente = new Common_UI.ButtonControls.InfoButton();
			this.btnVorgabeBasisrente = new Common_UI.ButtonControls.CalcButton();
			this.btnBasisrenteRechner = new Common_UI.ButtonControls.CalcButton();
			this.neKapitalNachSteuerBasisrente = new Common_UI.Components.Input.CurrencyInput();
			this.neNettobeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
			this.neKapitalVorSteuerBasisrente = new Common_UI.Components.Input.CurrencyInput();
			this.neBruttoBeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
			this.neRenditeBasisrente = new Common_UI.Components.Input.PercentageInput();
			this.lblBasisrente = new Infragistics.Win.Misc.UltraLabel();
			this.pnlKlassischeRente = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoPrivateRente = new Common_UI.ButtonControls.InfoButton();
			this.btnVorgabePrivateRente = new Common_UI.ButtonControls.CalcButton();
			this.btnPrivateRenteRechner = new Common_UI.ButtonControls.CalcButton();
			this.neKapitalNachSteuerPrivateRente = new Common_UI.Components.Input.CurrencyInput();
			this.neNettobeitragPrivateRente = new Common_UI.Components.Input.CurrencyInput();
			this.neKapitalVorSteuerPrivateRente = new Common_UI.Components.Input.CurrencyInput();
			this.neBruttoBeitragPrivateRente = new Common_UI.Components.Input.CurrencyInput();
			this.neRenditePrivateRente = new Common_UI.Components.Input.PercentageInput();
			this.lblKlassischeRente = new Infragistics.Win.Misc.UltraLabel();
			this.pnlInvestmentFonds = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoInvestmentFonds = new Common_UI.ButtonControls.InfoButton();
			this.neKapitalNachSteuerInvestmentFonds = new Common_UI.Components.Input.CurrencyInput();
			this.neNettobeitragInvestmentFonds = new Common_UI.Components.Input.CurrencyInput();
			this.neKapitalVorSteuerInvestmentFonds = new Common_UI.Components.Input.CurrencyInput();
			this.neBruttoBeitragInvestmentFonds = new Common_UI.Components.Input.CurrencyInput();
			this.neRenditeInvestmentFonds = new Common_UI.Components.Input.PercentageInput();
			this.lblInvestmentfonds = new Infragistics.Win.Misc.UltraLabel();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.pnlKlassischeRenteKapital = new Infragistics.Win.Misc.UltraPanel();
			this.btnInfoPrivateRenteKapital = new Common_UI.ButtonControls.InfoButton();
			this.btnVorgabePrivateRenteKapital = new Common_UI.ButtonControls.CalcButton();
			this.btnPrivateRenteRechnerKapital = new Common_UI.ButtonControls.CalcButton();
			this.neKapitalNachSteuerPrivateRenteKapital = new Common_UI.Components.Input.CurrencyInput();
			this.neNettobeitragPrivateRenteKapital = new Common_UI.Components.Input.CurrencyInput();
			this.neKapitalVorSteuerPrivateRenteKapital = new Common_UI.Components.Input.CurrencyInput();
			this.neBruttoBeitragPrivateRenteKapital = new Common_UI.Components.Input.CurrencyInput();
			this.neRenditePrivateRenteKapital = new Common_UI.Components.Input.PercentageInput();
			this.lblKlassischeRenteKapital = new Infragistics.Win.Misc.UltraLabel();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
			this.pnlTop.ClientArea.SuspendLayout();
			this.pnlTop.SuspendLayout();
			this.pnlBasisrente.ClientArea.SuspendLayout();
			this.pnlBasisrente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisrente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrente)).BeginInit();
			this.pnlKlassischeRente.ClientArea.SuspendLayout();
			this.pnlKlassischeRente.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerPrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerPrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRente)).BeginInit();
			this.pnlInvestmentFonds.ClientArea.SuspendLayout();
			this.pnlInvestmentFonds.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerInvestmentFonds)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragInvestmentFonds)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerInvestmentFonds)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragInvestmentFonds)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeInvestmentFonds)).BeginInit();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.pnlKlassischeRenteKapital.ClientArea.SuspendLayout();
			this.pnlKlassischeRenteKapital.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerPrivateRenteKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPrivateRenteKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerPrivateRenteKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRenteKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteKapital)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlTop
			// 
			// 
			// pnlTop.ClientArea
			// 
			this.pnlTop.ClientArea.Controls.Add(this.lblProduktvergleich);
			this.pnlTop.ClientArea.Controls.Add(this.label3);
			this.pnlTop.ClientArea.Controls.Add(this.lblKapitalNachSteuer);
			this.pnlTop.ClientArea.Controls.Add(this.lblNettobeitrag);
			this.pnlTop.ClientArea.Controls.Add(this.lblKapitalVorSteuer);
			this.pnlTop.ClientArea.Controls.Add(this.lblBruttoBeitragJetzt);
			this.pnlTop.ClientArea.Controls.Add(this.label1);
			this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlTop.Location = new System.Drawing.Point(0, 0);
			this.pnlTop.Name = "pnlTop";
			this.pnlTop.Size = new System.Drawing.Size(765, 38);
			this.pnlTop.TabIndex = 0;
			// 
			// lblProduktvergleich
			// 
			this.lblProduktvergleich.Location = new System.Drawing.Point(181, 5);
			this.lblProduktvergleich.Name = "lblProduktvergleich";
			this.lblProduktvergleich.Size = new System.Drawing.Size(102, 33);
			this.lblProduktvergleich.TabIndex = 7;
			this.lblProduktvergleich.Text = "Wirkungsgrad";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(710, 14);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(48, 15);
			this.label3.TabIndex = 6;
			this.label3.Text = "Infos";
			// 
			// lblKapitalNachSteuer
			// 
			this.lblKapitalNachSteuer.Location = new System.Drawing.Point(611, 5);
			this.lblKapitalNachSteuer.Name = "lblKapitalNachSteuer";
			this.lblKapitalNachSteuer.Size = new System.Drawing.Size(103, 33);
			this.lblKapitalNachSteuer.TabIndex = 5;
			this.lblKapitalNachSteuer.Text = "Nettorente p.M. <varJahr>";
			// 
			// lblNettobeitrag
			// 
			this.lblNettobeitrag.Location = new System.Drawing.Point(395, 5);
			this.lblNettobeitrag.Name = "lblNettobeitrag";
			this.lblNettobeitrag.Size = new System.Drawing.Size(100, 33);
			this.lblNettobeitrag.TabIndex = 4;
			this.lblNettobeitrag.Text = "Nettobeitrag p.M.\r\n <varJahr>";
			// 
			// lblKapitalVorSteuer
			// 
			this.lblKapitalVorSteuer.Location = new System.Drawing.Point(506, 5);
			this.lblKapitalVorSteuer.Name = "lblKapitalVorSteuer";
			this.lblKapitalVorSteuer.Size = new System.Drawing.Size(101, 33);
			this.lblKapitalVorSteuer.TabIndex = 3;
			this.lblKapitalVorSteuer.Text = "Bruttorente p.M. <varJahr>";
			// 
			// lblBruttoBeitragJetzt
			// 
			this.lblBruttoBeitragJetzt.Location = new System.Drawing.Point(293, 5);
			this.lblBruttoBeitragJetzt.Name = "lblBruttoBeitragJetzt";
			this.lblBruttoBeitragJetzt.Size = new System.Drawing.Size(102, 33);
			this.lblBruttoBeitragJetzt.TabIndex = 2;
			this.lblBruttoBeitragJetzt.Text = "Bruttobeitrag p.M. <varJahr>";
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(3, 5);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(44, 13);
			this.label1.TabIndex = 0;
			this.label1.Text = "Produkt";
			// 
			// pnlBasisrente
			// 
			// 
			// pnlBasisrente.ClientArea
			// 
			this.pnlBasisrente.ClientArea.Controls.Add(this.btnInfoBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.btnVorgabeBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.btnBasisrenteRechner);
			this.pnlBasisrente.ClientArea.Controls.Add(this.neKapitalNachSteuerBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.neNettobeitragBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.neKapitalVorSteuerBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.neBruttoBeitragBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.neRenditeBasisrente);
			this.pnlBasisrente.ClientArea.Controls.Add(this.lblBasisrente);
			this.pnlBasisrente.Location = new System.Drawing.Point(2, 0);
			this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0);
			this.pnlBasisrente.Name = "pnlBasisrente";
			this.pnlBasisrente.Size = new System.Drawing.Size(762, 33);
			this.pnlBasisrente.TabIndex = 1;
			// 
			// btnInfoBasisrente
			// 
			this.btnInfoBasisrente.BackColor = System.Drawing.Color.Red;
			this.btnInfoBasisrente.ForeColor = System.Drawing.Color.Red;
			this.btnInfoBasisrente.Location = new System.Drawing.Point(725, 6);
			this.btnInfoBasisrente.Name = "btnInfoBasisrente";
			this.btnInfoBasisrente.Size = new System.Drawing.Size(22, 22);
			this.btnInfoBasisrente.TabIndex = 13;
			this.btnInfoBasisrente.TabStop = false;
			this.btnInfoBasisrente.Tag = "infoButton";
			this.btnInfoBasisrente.Click += new System.EventHandler(this.btnInfoBasisrente_Click);
			// 
			// btnVorgabeBasisrente
			// 
			this.btnVorgabeBasisrente.BackColor = System.Drawing.Color.Blue;
			this.btnVorgabeBasisrente.ForeColor = System.Drawing.Color.Blue;
			this.btnVorgabeBasisrente.Location = new System.Drawing.Point(490, 6);
			this.btnVorgabeBasisrente.Name = "btnVorgabeBasisrente";
			this.btnVorgabeBasisrente.Size = new System.Drawing.Size(22, 22);
			this.btnVorgabeBasisrente.TabIndex = 8;
			this.btnVorgabeBasisrente.TabStop = false;
			this.btnVorgabeBasisrente.Tag = "calcButton";
			this.btnVorgabeBasisrente.Click += new System.EventHandler(this.btnVorgabeBasisrente_Click);
			// 
			// btnBasisrenteRechner
			// 
			this.btnBasisrenteRechner.BackColor = System.Drawing.Color.Blue;
			this.btnBasisrenteRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnBasisrenteRechner.Location = new System.Drawing.Point(280, 6);
			this.btnBasisrenteRechner.Name = "btnBasisrenteRechner";
			this.btnBasisrenteRechner.Size = new System.Drawing.Size(22, 22);
			this.btnBasisrenteRechner.TabIndex = 12;
			this.btnBasisrenteRechner.TabStop = false;
			this.btnBasisrenteRechner.Tag = "calcButton";
			this.btnBasisrenteRechner.Click += new System.EventHandler(this.btnBasisrenteRechner_Click);
			// 
			// neKapitalNachSteuerBasisrente
			// 
			appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalNachSteuerBasisrente.Appearance = appearance18;
			this.neKapitalNachSteuerBasisrente.AutoSize = false;
			this.neKapitalNachSteuerBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalNachSteuerBasisrente.Location = new System.Drawing.Point(620, 6);
			this.neKapitalNachSteuerBasisrente.MaskInput = "{currency:-9.2}";
			this.neKapitalNachSteuerBasisrente.Name = "neKapitalNachSteuerBasisrente";
			this.neKapitalNachSteuerBasisrente.PromptChar = ' ';
			this.neKapitalNachSteuerBasisrente.ReadOnly = true;
			this.neKapitalNachSteuerBasisrente.Size = new System.Drawing.Size(88, 22);
			this.neKapitalNachSteuerBasisrente.TabIndex = 7;
			this.neKapitalNachSteuerBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalNachSteuerBasisrente.TabStop = false;
			// 
			// neNettobeitragBasisrente
			// 
			appearance23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettobeitragBasisrente.Appearance = appearance23;
			this.neNettobeitragBasisrente.AutoSize = false;
			this.neNettobeitragBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neNettobeitragBasisrente.Location = new System.Drawing.Point(401, 6);
			this.neNettobeitragBasisrente.MaskInput = "{currency:-9.2}";
			this.neNettobeitragBasisrente.Name = "neNettobeitragBasisrente";
			this.neNettobeitragBasisrente.PromptChar = ' ';
			this.neNettobeitragBasisrente.ReadOnly = true;
			this.neNettobeitragBasisrente.Size = new System.Drawing.Size(88, 22);
			this.neNettobeitragBasisrente.TabIndex = 6;
			this.neNettobeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neNettobeitragBasisrente.TabStop = false;
			// 
			// neKapitalVorSteuerBasisrente
			// 
			appearance35.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance35.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance35.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalVorSteuerBasisrente.Appearance = appearance35;
			this.neKapitalVorSteuerBasisrente.AutoSize = false;
			this.neKapitalVorSteuerBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalVorSteuerBasisrente.Location = new System.Drawing.Point(513, 6);
			this.neKapitalVorSteuerBasisrente.MaskInput = "{currency:-9.2}";
			this.neKapitalVorSteuerBasisrente.Name = "neKapitalVorSteuerBasisrente";
			this.neKapitalVorSteuerBasisrente.PromptChar = ' ';
			this.neKapitalVorSteuerBasisrente.ReadOnly = true;
			this.neKapitalVorSteuerBasisrente.Size = new System.Drawing.Size(88, 22);
			this.neKapitalVorSteuerBasisrente.TabIndex = 4;
			this.neKapitalVorSteuerBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalVorSteuerBasisrente.TabStop = false;
			// 
			// neBruttoBeitragBasisrente
			// 
			appearance36.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance36.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBruttoBeitragBasisrente.Appearance = appearance36;
			this.neBruttoBeitragBasisrente.AutoSize = false;
			this.neBruttoBeitragBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neBruttoBeitragBasisrente.Location = new System.Drawing.Point(304, 6);
			this.neBruttoBeitragBasisrente.MaskInput = "{currency:-9.2}";
			this.neBruttoBeitragBasisrente.Name = "neBruttoBeitragBasisrente";
			this.neBruttoBeitragBasisrente.PromptChar = ' ';
			this.neBruttoBeitragBasisrente.ReadOnly = true;
			this.neBruttoBeitragBasisrente.Size = new System.Drawing.Size(88, 22);
			this.neBruttoBeitragBasisrente.TabIndex = 3;
			this.neBruttoBeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neBruttoBeitragBasisrente.TabStop = false;
			// 
			// neRenditeBasisrente
			// 
			appearance37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance37.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance37.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRenditeBasisrente.Appearance = appearance37;
			this.neRenditeBasisrente.AutoSize = false;
			this.neRenditeBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neRenditeBasisrente.DataFilter = percentageDataFilter4;
			this.neRenditeBasisrente.Location = new System.Drawing.Point(188, 6);
			this.neRenditeBasisrente.MaskInput = "-nnn.nn\\%";
			this.neRenditeBasisrente.Name = "neRenditeBasisrente";
			this.neRenditeBasisrente.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRenditeBasisrente.PromptChar = ' ';
			this.neRenditeBasisrente.ReadOnly = true;
			this.neRenditeBasisrente.Size = new System.Drawing.Size(88, 22);
			this.neRenditeBasisrente.TabIndex = 2;
			this.neRenditeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neRenditeBasisrente.TabStop = false;
			// 
			// lblBasisrente
			// 
			this.lblBasisrente.Location = new System.Drawing.Point(3, 1);
			this.lblBasisrente.Name = "lblBasisrente";
			this.lblBasisrente.Size = new System.Drawing.Size(182, 30);
			this.lblBasisrente.TabIndex = 1;
			this.lblBasisrente.Text = "Klassische Basisrente";
			// 
			// pnlKlassischeRente
			// 
			// 
			// pnlKlassischeRente.ClientArea
			// 
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.btnInfoPrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.btnVorgabePrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.btnPrivateRenteRechner);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.neKapitalNachSteuerPrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.neNettobeitragPrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.neKapitalVorSteuerPrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.neBruttoBeitragPrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.neRenditePrivateRente);
			this.pnlKlassischeRente.ClientArea.Controls.Add(this.lblKlassischeRente);
			this.pnlKlassischeRente.Location = new System.Drawing.Point(2, 33);
			this.pnlKlassischeRente.Margin = new System.Windows.Forms.Padding(0);
			this.pnlKlassischeRente.Name = "pnlKlassischeRente";
			this.pnlKlassischeRente.Size = new System.Drawing.Size(761, 33);
			this.pnlKlassischeRente.TabIndex = 5;
			// 
			// btnInfoPrivateRente
			// 
			this.btnInfoPrivateRente.BackColor = System.Drawing.Color.Red;
			this.btnInfoPrivateRente.ForeColor = System.Drawing.Color.Red;
			this.btnInfoPrivateRente.Location = new System.Drawing.Point(725, 6);
			this.btnInfoPrivateRente.Name = "btnInfoPrivateRente";
			this.btnInfoPrivateRente.Size = new System.Drawing.Size(22, 22);
			this.btnInfoPrivateRente.TabIndex = 14;
			this.btnInfoPrivateRente.TabStop = false;
			this.btnInfoPrivateRente.Tag = "infoButton";
			this.btnInfoPrivateRente.Click += new System.EventHandler(this.btnInfoPrivateRente_Click);
			// 
			// btnVorgabePrivateRente
			// 
			this.btnVorgabePrivateRente.BackColor = System.Drawing.Color.Blue;
			this.btnVorgabePrivateRente.ForeColor = System.Drawing.Color.Blue;
			this.btnVorgabePrivateRente.Location = new System.Drawing.Point(490, 6);
			this.btnVorgabePrivateRente.Name = "btnVorgabePrivateRente";
			this.btnVorgabePrivateRente.Size = new System.Drawing.Size(22, 22);
			this.btnVorgabePrivateRente.TabIndex = 13;
			this.btnVorgabePrivateRente.TabStop = false;
			this.btnVorgabePrivateRente.Tag = "calcButton";
			this.btnVorgabePrivateRente.Click += new System.EventHandler(this.btnVorgabePrivateRente_Click);
			// 
			// btnPrivateRenteRechner
			// 
			this.btnPrivateRenteRechner.BackColor = System.Drawing.Color.Blue;
			this.btnPrivateRenteRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnPrivateRenteRechner.Location = new System.Drawing.Point(280, 6);
			this.btnPrivateRenteRechner.Name = "btnPrivateRenteRechner";
			this.btnPrivateRenteRechner.Size = new System.Drawing.Size(22, 22);
			this.btnPrivateRenteRechner.TabIndex = 12;
			this.btnPrivateRenteRechner.TabStop = false;
			this.btnPrivateRenteRechner.Tag = "calcButton";
			this.btnPrivateRenteRechner.Click += new System.EventHandler(this.btnPrivateRenteRechner_Click);
			// 
			// neKapitalNachSteuerPrivateRente
			// 
			appearance39.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance39.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance39.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalNachSteuerPrivateRente.Appearance = appearance39;
			this.neKapitalNachSteuerPrivateRente.AutoSize = false;
			this.neKapitalNachSteuerPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalNachSteuerPrivateRente.Location = new System.Drawing.Point(620, 6);
			this.neKapitalNachSteuerPrivateRente.MaskInput = "{currency:-9.2}";
			this.neKapitalNachSteuerPrivateRente.Name = "neKapitalNachSteuerPrivateRente";
			this.neKapitalNachSteuerPrivateRente.PromptChar = ' ';
			this.neKapitalNachSteuerPrivateRente.ReadOnly = true;
			this.neKapitalNachSteuerPrivateRente.Size = new System.Drawing.Size(88, 22);
			this.neKapitalNachSteuerPrivateRente.TabIndex = 8;
			this.neKapitalNachSteuerPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalNachSteuerPrivateRente.TabStop = false;
			// 
			// neNettobeitragPrivateRente
			// 
			appearance40.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance40.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance40.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettobeitragPrivateRente.Appearance = appearance40;
			this.neNettobeitragPrivateRente.AutoSize = false;
			this.neNettobeitragPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neNettobeitragPrivateRente.Location = new System.Drawing.Point(401, 6);
			this.neNettobeitragPrivateRente.MaskInput = "{currency:-9.2}";
			this.neNettobeitragPrivateRente.Name = "neNettobeitragPrivateRente";
			this.neNettobeitragPrivateRente.PromptChar = ' ';
			this.neNettobeitragPrivateRente.ReadOnly = true;
			this.neNettobeitragPrivateRente.Size = new System.Drawing.Size(88, 22);
			this.neNettobeitragPrivateRente.TabIndex = 7;
			this.neNettobeitragPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neNettobeitragPrivateRente.TabStop = false;
			// 
			// neKapitalVorSteuerPrivateRente
			// 
			appearance41.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance41.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance41.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalVorSteuerPrivateRente.Appearance = appearance41;
			this.neKapitalVorSteuerPrivateRente.AutoSize = false;
			this.neKapitalVorSteuerPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalVorSteuerPrivateRente.Location = new System.Drawing.Point(513, 6);
			this.neKapitalVorSteuerPrivateRente.MaskInput = "{currency:-9.2}";
			this.neKapitalVorSteuerPrivateRente.Name = "neKapitalVorSteuerPrivateRente";
			this.neKapitalVorSteuerPrivateRente.PromptChar = ' ';
			this.neKapitalVorSteuerPrivateRente.ReadOnly = true;
			this.neKapitalVorSteuerPrivateRente.Size = new System.Drawing.Size(88, 22);
			this.neKapitalVorSteuerPrivateRente.TabIndex = 4;
			this.neKapitalVorSteuerPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalVorSteuerPrivateRente.TabStop = false;
			// 
			// neBruttoBeitragPrivateRente
			// 
			appearance42.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance42.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance42.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBruttoBeitragPrivateRente.Appearance = appearance42;
			this.neBruttoBeitragPrivateRente.AutoSize = false;
			this.neBruttoBeitragPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neBruttoBeitragPrivateRente.Location = new System.Drawing.Point(304, 6);
			this.neBruttoBeitragPrivateRente.MaskInput = "{currency:-9.2}";
			this.neBruttoBeitragPrivateRente.Name = "neBruttoBeitragPrivateRente";
			this.neBruttoBeitragPrivateRente.PromptChar = ' ';
			this.neBruttoBeitragPrivateRente.ReadOnly = true;
			this.neBruttoBeitragPrivateRente.Size = new System.Drawing.Size(88, 22);
			this.neBruttoBeitragPrivateRente.TabIndex = 3;
			this.neBruttoBeitragPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neBruttoBeitragPrivateRente.TabStop = false;
			// 
			// neRenditePrivateRente
			// 
			appearance43.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance43.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance43.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRenditePrivateRente.Appearance = appearance43;
			this.neRenditePrivateRente.AutoSize = false;
			this.neRenditePrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neRenditePrivateRente.DataFilter = percentageDataFilter5;
			this.neRenditePrivateRente.Location = new System.Drawing.Point(188, 6);
			this.neRenditePrivateRente.MaskInput = "-nnn.nn\\%";
			this.neRenditePrivateRente.Name = "neRenditePrivateRente";
			this.neRenditePrivateRente.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRenditePrivateRente.PromptChar = ' ';
			this.neRenditePrivateRente.ReadOnly = true;
			this.neRenditePrivateRente.Size = new System.Drawing.Size(88, 22);
			this.neRenditePrivateRente.TabIndex = 2;
			this.neRenditePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neRenditePrivateRente.TabStop = false;
			// 
			// lblKlassischeRente
			// 
			this.lblKlassischeRente.Location = new System.Drawing.Point(3, 1);
			this.lblKlassischeRente.Name = "lblKlassischeRente";
			this.lblKlassischeRente.Size = new System.Drawing.Size(182, 30);
			this.lblKlassischeRente.TabIndex = 1;
			this.lblKlassischeRente.Text = "Klassische Rentenversicherung";
			// 
			// pnlInvestmentFonds
			// 
			// 
			// pnlInvestmentFonds.ClientArea
			// 
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.btnInfoInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.neKapitalNachSteuerInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.neNettobeitragInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.neKapitalVorSteuerInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.neBruttoBeitragInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.neRenditeInvestmentFonds);
			this.pnlInvestmentFonds.ClientArea.Controls.Add(this.lblInvestmentfonds);
			this.pnlInvestmentFonds.Location = new System.Drawing.Point(2, 99);
			this.pnlInvestmentFonds.Margin = new System.Windows.Forms.Padding(0);
			this.pnlInvestmentFonds.Name = "pnlInvestmentFonds";
			this.pnlInvestmentFonds.Size = new System.Drawing.Size(762, 33);
			this.pnlInvestmentFonds.TabIndex = 6;
			// 
			// btnInfoInvestmentFonds
			// 
			this.btnInfoInvestmentFonds.BackColor = System.Drawing.Color.Red;
			this.btnInfoInvestmentFonds.ForeColor = System.Drawing.Color.Red;
			this.btnInfoInvestmentFonds.Location = new System.Drawing.Point(725, 6);
			this.btnInfoInvestmentFonds.Name = "btnInfoInvestmentFonds";
			this.btnInfoInvestmentFonds.Size = new System.Drawing.Size(22, 22);
			this.btnInfoInvestmentFonds.TabIndex = 14;
			this.btnInfoInvestmentFonds.TabStop = false;
			this.btnInfoInvestmentFonds.Tag = "infoButton";
			this.btnInfoInvestmentFonds.Click += new System.EventHandler(this.btnInfoInvestmentFonds_Click);
			// 
			// neKapitalNachSteuerInvestmentFonds
			// 
			appearance45.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance45.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance45.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalNachSteuerInvestmentFonds.Appearance = appearance45;
			this.neKapitalNachSteuerInvestmentFonds.AutoSize = false;
			this.neKapitalNachSteuerInvestmentFonds.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalNachSteuerInvestmentFonds.Location = new System.Drawing.Point(620, 6);
			this.neKapitalNachSteuerInvestmentFonds.MaskInput = "{currency:-9.2}";
			this.neKapitalNachSteuerInvestmentFonds.Name = "neKapitalNachSteuerInvestmentFonds";
			this.neKapitalNachSteuerInvestmentFonds.PromptChar = ' ';
			this.neKapitalNachSteuerInvestmentFonds.ReadOnly = true;
			this.neKapitalNachSteuerInvestmentFonds.Size = new System.Drawing.Size(88, 22);
			this.neKapitalNachSteuerInvestmentFonds.TabIndex = 9;
			this.neKapitalNachSteuerInvestmentFonds.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalNachSteuerInvestmentFonds.TabStop = false;
			// 
			// neNettobeitragInvestmentFonds
			// 
			appearance46.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance46.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance46.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettobeitragInvestmentFonds.Appearance = appearance46;
			this.neNettobeitragInvestmentFonds.AutoSize = false;
			this.neNettobeitragInvestmentFonds.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neNettobeitragInvestmentFonds.Location = new System.Drawing.Point(401, 6);
			this.neNettobeitragInvestmentFonds.MaskInput = "{currency:-9.2}";
			this.neNettobeitragInvestmentFonds.Name = "neNettobeitragInvestmentFonds";
			this.neNettobeitragInvestmentFonds.PromptChar = ' ';
			this.neNettobeitragInvestmentFonds.ReadOnly = true;
			this.neNettobeitragInvestmentFonds.Size = new System.Drawing.Size(88, 22);
			this.neNettobeitragInvestmentFonds.TabIndex = 8;
			this.neNettobeitragInvestmentFonds.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neNettobeitragInvestmentFonds.TabStop = false;
			// 
			// neKapitalVorSteuerInvestmentFonds
			// 
			appearance47.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance47.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance47.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalVorSteuerInvestmentFonds.Appearance = appearance47;
			this.neKapitalVorSteuerInvestmentFonds.AutoSize = false;
			this.neKapitalVorSteuerInvestmentFonds.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalVorSteuerInvestmentFonds.Location = new System.Drawing.Point(513, 6);
			this.neKapitalVorSteuerInvestmentFonds.MaskInput = "{currency:-9.2}";
			this.neKapitalVorSteuerInvestmentFonds.Name = "neKapitalVorSteuerInvestmentFonds";
			this.neKapitalVorSteuerInvestmentFonds.PromptChar = ' ';
			this.neKapitalVorSteuerInvestmentFonds.ReadOnly = true;
			this.neKapitalVorSteuerInvestmentFonds.Size = new System.Drawing.Size(88, 22);
			this.neKapitalVorSteuerInvestmentFonds.TabIndex = 4;
			this.neKapitalVorSteuerInvestmentFonds.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalVorSteuerInvestmentFonds.TabStop = false;
			// 
			// neBruttoBeitragInvestmentFonds
			// 
			appearance48.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance48.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance48.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBruttoBeitragInvestmentFonds.Appearance = appearance48;
			this.neBruttoBeitragInvestmentFonds.AutoSize = false;
			this.neBruttoBeitragInvestmentFonds.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neBruttoBeitragInvestmentFonds.Location = new System.Drawing.Point(304, 6);
			this.neBruttoBeitragInvestmentFonds.MaskInput = "{currency:-9.2}";
			this.neBruttoBeitragInvestmentFonds.Name = "neBruttoBeitragInvestmentFonds";
			this.neBruttoBeitragInvestmentFonds.PromptChar = ' ';
			this.neBruttoBeitragInvestmentFonds.ReadOnly = true;
			this.neBruttoBeitragInvestmentFonds.Size = new System.Drawing.Size(88, 22);
			this.neBruttoBeitragInvestmentFonds.TabIndex = 3;
			this.neBruttoBeitragInvestmentFonds.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neBruttoBeitragInvestmentFonds.TabStop = false;
			// 
			// neRenditeInvestmentFonds
			// 
			appearance49.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance49.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance49.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRenditeInvestmentFonds.Appearance = appearance49;
			this.neRenditeInvestmentFonds.AutoSize = false;
			this.neRenditeInvestmentFonds.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neRenditeInvestmentFonds.DataFilter = percentageDataFilter6;
			this.neRenditeInvestmentFonds.Location = new System.Drawing.Point(188, 6);
			this.neRenditeInvestmentFonds.MaskInput = "-nnn.nn\\%";
			this.neRenditeInvestmentFonds.Name = "neRenditeInvestmentFonds";
			this.neRenditeInvestmentFonds.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRenditeInvestmentFonds.PromptChar = ' ';
			this.neRenditeInvestmentFonds.ReadOnly = true;
			this.neRenditeInvestmentFonds.Size = new System.Drawing.Size(88, 22);
			this.neRenditeInvestmentFonds.TabIndex = 2;
			this.neRenditeInvestmentFonds.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neRenditeInvestmentFonds.TabStop = false;
			// 
			// lblInvestmentfonds
			// 
			this.lblInvestmentfonds.Location = new System.Drawing.Point(3, 6);
			this.lblInvestmentfonds.Name = "lblInvestmentfonds";
			this.lblInvestmentfonds.Size = new System.Drawing.Size(182, 21);
			this.lblInvestmentfonds.TabIndex = 1;
			this.lblInvestmentfonds.Text = "InvestmentFonds";
			// 
			// flowLayoutPanel1
			// 
			// 
			// flowLayoutPanel1.ClientArea
			// 
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKlassischeRente);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKlassischeRenteKapital);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlInvestmentFonds);
			this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 38);
			this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(765, 134);
			this.flowLayoutPanel1.TabIndex = 7;
			// 
			// pnlKlassischeRenteKapital
			// 
			// 
			// pnlKlassischeRenteKapital.ClientArea
			// 
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.btnInfoPrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.btnVorgabePrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.btnPrivateRenteRechnerKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.neKapitalNachSteuerPrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.neNettobeitragPrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.neKapitalVorSteuerPrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.neBruttoBeitragPrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.neRenditePrivateRenteKapital);
			this.pnlKlassischeRenteKapital.ClientArea.Controls.Add(this.lblKlassischeRenteKapital);
			this.pnlKlassischeRenteKapital.Location = new System.Drawing.Point(2, 66);
			this.pnlKlassischeRenteKapital.Margin = new System.Windows.Forms.Padding(0);
			this.pnlKlassischeRenteKapital.Name = "pnlKlassischeRenteKapital";
			this.pnlKlassischeRenteKapital.Size = new System.Drawing.Size(762, 33);
			this.pnlKlassischeRenteKapital.TabIndex = 7;
			// 
			// btnInfoPrivateRenteKapital
			// 
			this.btnInfoPrivateRenteKapital.BackColor = System.Drawing.Color.Red;
			this.btnInfoPrivateRenteKapital.ForeColor = System.Drawing.Color.Red;
			this.btnInfoPrivateRenteKapital.Location = new System.Drawing.Point(725, 6);
			this.btnInfoPrivateRenteKapital.Name = "btnInfoPrivateRenteKapital";
			this.btnInfoPrivateRenteKapital.Size = new System.Drawing.Size(22, 22);
			this.btnInfoPrivateRenteKapital.TabIndex = 15;
			this.btnInfoPrivateRenteKapital.TabStop = false;
			this.btnInfoPrivateRenteKapital.Tag = "infoButton";
			this.btnInfoPrivateRenteKapital.Click += new System.EventHandler(this.btnInfoPrivateRente_Click);
			// 
			// btnVorgabePrivateRenteKapital
			// 
			this.btnVorgabePrivateRenteKapital.BackColor = System.Drawing.Color.Blue;
			this.btnVorgabePrivateRenteKapital.ForeColor = System.Drawing.Color.Blue;
			this.btnVorgabePrivateRenteKapital.Location = new System.Drawing.Point(490, 6);
			this.btnVorgabePrivateRenteKapital.Name = "btnVorgabePrivateRenteKapital";
			this.btnVorgabePrivateRenteKapital.Size = new System.Drawing.Size(22, 22);
			this.btnVorgabePrivateRenteKapital.TabIndex = 14;
			this.btnVorgabePrivateRenteKapital.TabStop = false;
			this.btnVorgabePrivateRenteKapital.Tag = "calcButton";
			this.btnVorgabePrivateRenteKapital.Click += new System.EventHandler(this.btnVorgabePrivateRenteKapital_Click);
			// 
			// btnPrivateRenteRechnerKapital
			// 
			this.btnPrivateRenteRechnerKapital.BackColor = System.Drawing.Color.Blue;
			this.btnPrivateRenteRechnerKapital.ForeColor = System.Drawing.Color.Blue;
			this.btnPrivateRenteRechnerKapital.Location = new System.Drawing.Point(280, 6);
			this.btnPrivateRenteRechnerKapital.Name = "btnPrivateRenteRechnerKapital";
			this.btnPrivateRenteRechnerKapital.Size = new System.Drawing.Size(22, 22);
			this.btnPrivateRenteRechnerKapital.TabIndex = 13;
			this.btnPrivateRenteRechnerKapital.TabStop = false;
			this.btnPrivateRenteRechnerKapital.Tag = "calcButton";
			this.btnPrivateRenteRechnerKapital.Click += new System.EventHandler(this.btnPrivateRenteRechner_Click);
			// 
			// neKapitalNachSteuerPrivateRenteKapital
			// 
			appearance51.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance51.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance51.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalNachSteuerPrivateRenteKapital.Appearance = appearance51;
			this.neKapitalNachSteuerPrivateRenteKapital.AutoSize = false;
			this.neKapitalNachSteuerPrivateRenteKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalNachSteuerPrivateRenteKapital.Location = new System.Drawing.Point(620, 6);
			this.neKapitalNachSteuerPrivateRenteKapital.MaskInput = "{currency:-9.2}";
			this.neKapitalNachSteuerPrivateRenteKapital.Name = "neKapitalNachSteuerPrivateRenteKapital";
			this.neKapitalNachSteuerPrivateRenteKapital.PromptChar = ' ';
			this.neKapitalNachSteuerPrivateRenteKapital.ReadOnly = true;
			this.neKapitalNachSteuerPrivateRenteKapital.Size = new System.Drawing.Size(88, 22);
			this.neKapitalNachSteuerPrivateRenteKapital.TabIndex = 8;
			this.neKapitalNachSteuerPrivateRenteKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalNachSteuerPrivateRenteKapital.TabStop = false;
			// 
			// neNettobeitragPrivateRenteKapital
			// 
			appearance52.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance52.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance52.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neNettobeitragPrivateRenteKapital.Appearance = appearance52;
			this.neNettobeitragPrivateRenteKapital.AutoSize = false;
			this.neNettobeitragPrivateRenteKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neNettobeitragPrivateRenteKapital.Location = new System.Drawing.Point(401, 6);
			this.neNettobeitragPrivateRenteKapital.MaskInput = "{currency:-9.2}";
			this.neNettobeitragPrivateRenteKapital.Name = "neNettobeitragPrivateRenteKapital";
			this.neNettobeitragPrivateRenteKapital.PromptChar = ' ';
			this.neNettobeitragPrivateRenteKapital.ReadOnly = true;
			this.neNettobeitragPrivateRenteKapital.Size = new System.Drawing.Size(88, 22);
			this.neNettobeitragPrivateRenteKapital.TabIndex = 7;
			this.neNettobeitragPrivateRenteKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neNettobeitragPrivateRenteKapital.TabStop = false;
			// 
			// neKapitalVorSteuerPrivateRenteKapital
			// 
			appearance53.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance53.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance53.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neKapitalVorSteuerPrivateRenteKapital.Appearance = appearance53;
			this.neKapitalVorSteuerPrivateRenteKapital.AutoSize = false;
			this.neKapitalVorSteuerPrivateRenteKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neKapitalVorSteuerPrivateRenteKapital.Location = new System.Drawing.Point(513, 6);
			this.neKapitalVorSteuerPrivateRenteKapital.MaskInput = "{currency:-9.2}";
			this.neKapitalVorSteuerPrivateRenteKapital.Name = "neKapitalVorSteuerPrivateRenteKapital";
			this.neKapitalVorSteuerPrivateRenteKapital.PromptChar = ' ';
			this.neKapitalVorSteuerPrivateRenteKapital.ReadOnly = true;
			this.neKapitalVorSteuerPrivateRenteKapital.Size = new System.Drawing.Size(88, 22);
			this.neKapitalVorSteuerPrivateRenteKapital.TabIndex = 4;
			this.neKapitalVorSteuerPrivateRenteKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neKapitalVorSteuerPrivateRenteKapital.TabStop = false;
			// 
			// neBruttoBeitragPrivateRenteKapital
			// 
			appearance54.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance54.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance54.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neBruttoBeitragPrivateRenteKapital.Appearance = appearance54;
			this.neBruttoBeitragPrivateRenteKapital.AutoSize = false;
			this.neBruttoBeitragPrivateRenteKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neBruttoBeitragPrivateRenteKapital.Location = new System.Drawing.Point(304, 6);
			this.neBruttoBeitragPrivateRenteKapital.MaskInput = "{currency:-9.2}";
			this.neBruttoBeitragPrivateRenteKapital.Name = "neBruttoBeitragPrivateRenteKapital";
			this.neBruttoBeitragPrivateRenteKapital.PromptChar = ' ';
			this.neBruttoBeitragPrivateRenteKapital.ReadOnly = true;
			this.neBruttoBeitragPrivateRenteKapital.Size = new System.Drawing.Size(88, 22);
			this.neBruttoBeitragPrivateRenteKapital.TabIndex = 3;
			this.neBruttoBeitragPrivateRenteKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neBruttoBeitragPrivateRenteKapital.TabStop = false;
			// 
			// neRenditePrivateRenteKapital
			// 
			appearance55.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance55.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance55.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neRenditePrivateRenteKapital.Appearance = appearance55;
			this.neRenditePrivateRenteKapital.AutoSize = false;
			this.neRenditePrivateRenteKapital.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neRenditePrivateRenteKapital.DataFilter = percentageDataFilter7;
			this.neRenditePrivateRenteKapital.Location = new System.Drawing.Point(188, 6);
			this.neRenditePrivateRenteKapital.MaskInput = "-nnn.nn\\%";
			this.neRenditePrivateRenteKapital.Name = "neRenditePrivateRenteKapital";
			this.neRenditePrivateRenteKapital.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neRenditePrivateRenteKapital.PromptChar = ' ';
			this.neRenditePrivateRenteKapital.ReadOnly = true;
			this.neRenditePrivateRenteKapital.Size = new System.Drawing.Size(88, 22);
			this.neRenditePrivateRenteKapital.TabIndex = 2;
			this.neRenditePrivateRenteKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neRenditePrivateRenteKapital.TabStop = false;
			// 
			// lblKlassischeRenteKapital
			// 
			this.lblKlassischeRenteKapital.Location = new System.Drawing.Point(3, 1);
			this.lblKlassischeRenteKapital.Name = "lblKlassischeRenteKapital";
			this.lblKlassischeRenteKapital.Size = new System.Drawing.Size(182, 30);
			this.lblKlassischeRenteKapital.TabIndex = 1;
			this.lblKlassischeRenteKapital.Text = "Klassische Rentenversicherung";
			// 
			// ultraFlowLayoutManager1
			// 
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.VerticalGap = 0;
			// 
			// ProduktvergleichASt
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.flowLayoutPanel1);
			this.Controls.Add(this.pnlTop);
			this.Name = "ProduktvergleichASt";
			this.Size = new System.Drawing.Size(765, 175);
			this.pnlTop.ClientArea.ResumeLayout(false);
			this.pnlTop.ClientArea.PerformLayout();
			this.pnlTop.ResumeLayout(false);
			this.pnlBasisrente.ClientArea.ResumeLayout(false);
			this.pnlBasisrente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisrente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrente)).EndInit();
			this.pnlKlassischeRente.ClientArea.ResumeLayout(false);
			this.pnlKlassischeRente.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerPrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerPrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRente)).EndInit();
			this.pnlInvestmentFonds.ClientArea.ResumeLayout(false);
			this.pnlInvestmentFonds.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerInvestmentFonds)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragInvestmentFonds)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerInvestmentFonds)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragInvestmentFonds)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditeInvestmentFonds)).EndInit();
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.pnlKlassischeRenteKapital.ClientArea.ResumeLayout(false);
			this.pnlKlassischeRenteKapital.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapitalNachSteuerPrivateRenteKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neNettobeitragPrivateRenteKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neKapitalVorSteuerPrivateRenteKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRenteKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neRenditePrivateRenteKapital)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private Infragistics.Win.Misc.UltraPanel pnlTop;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
		private Infragistics.Win.Misc.UltraPanel pnlKlassischeRente;
		private Infragistics.Win.Misc.UltraPanel pnlInvestmentFonds;
		private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
		private Infragistics.Win.Misc.UltraPanel pnlKlassischeRenteKapital;
		protected Common_UI.ButtonControls.CalcButton btnVorgabeBasisrente;
		protected Common_UI.ButtonControls.CalcButton btnVorgabePrivateRente;
		protected Common_UI.ButtonControls.CalcButton btnVorgabePrivateRenteKapital;
		public Infragistics.Win.Misc.UltraLabel lblKapitalVorSteuer;
		public Infragistics.Win.Misc.UltraLabel lblBruttoBeitragJetzt;
		public Infragistics.Win.Misc.UltraLabel lblBasisrente;
		public Common_UI.Components.Input.PercentageInput neRenditeBasisrente;
		public Common_UI.Components.Input.CurrencyInput neKapitalVorSteuerBasisrente;
		public Common_UI.Components.Input.CurrencyInput neBruttoBeitragBasisrente;
		public Common_UI.Components.Input.CurrencyInput neKapitalVorSteuerPrivateRente;
		public Common_UI.Components.Input.CurrencyInput neBruttoBeitragPrivateRente;
		public Common_UI.Components.Input.PercentageInput neRenditePrivateRente;
		public Infragistics.Win.Misc.UltraLabel lblKlassischeRente;
		public Common_UI.Components.Input.CurrencyInput neKapitalVorSteuerInvestmentFonds;
		public Common_UI.Components.Input.CurrencyInput neBruttoBeitragInvestmentFonds;
		public Common_UI.Components.Input.PercentageInput neRenditeInvestmentFonds;
		public Infragistics.Win.Misc.UltraLabel lblInvestmentfonds;
		public Common_UI.Components.Input.CurrencyInput neKapitalNachSteuerBasisrente;
		public Common_UI.Components.Input.CurrencyInput neNettobeitragBasisrente;
		public Common_UI.Components.Input.CurrencyInput neKapitalNachSteuerPrivateRente;
		public Common_UI.Components.Input.CurrencyInput neNettobeitragPrivateRente;
		public Common_UI.Components.Input.CurrencyInput neKapitalNachSteuerInvestmentFonds;
		public Infragistics.Win.Misc.UltraLabel lblKapitalNachSteuer;
		public Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
		public Common_UI.Components.Input.CurrencyInput neNettobeitragInvestmentFonds;
		public Common_UI.Components.Input.CurrencyInput neKapitalNachSteuerPrivateRenteKapital;
		public Common_UI.Components.Input.CurrencyInput neNettobeitragPrivateRenteKapital;
		public Common_UI.Components.Input.CurrencyInput neKapitalVorSteuerPrivateRenteKapital;
		public Common_UI.Components.Input.CurrencyInput neBruttoBeitragPrivateRenteKapital;
		public Common_UI.Components.Input.PercentageInput neRenditePrivateRenteKapital;
		public Infragistics.Win.Misc.UltraLabel lblKlassischeRenteKapital;
		public Infragistics.Win.Misc.UltraLabel lblProduktvergleich;
		public Common_UI.ButtonControls.CalcButton btnBasisrenteRechner;
		public Common_UI.ButtonControls.CalcButton btnPrivateRenteRechner;
		public Common_UI.ButtonControls.CalcButton btnPrivateRenteRechnerKapital;
		public Infragistics.Win.Misc.UltraLabel label3;
		public Common_UI.ButtonControls.InfoButton btnInfoBasisrente;
		public Common_UI.ButtonControls.InfoButton btnInfoPrivateRente;
		public Common_UI.ButtonControls.InfoButton btnInfoInvestmentFonds;
		public Common_UI.ButtonControls.InfoButton btnInfoPrivateRenteKapital;
		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
	}
}
