namespace Tool_UI.FenleBex.CustomControls
{
    partial class ProduktvergleichSER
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
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            this.pnlTop = new Infragistics.Win.Misc.UltraPanel();
            this.lblTariffinder = new Infragistics.Win.Misc.UltraLabel();
            this.lblProduktvergleich = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNettorente = new Infragistics.Win.Misc.UltraLabel();
            this.lblNettobeitragJetzt = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBruttoRente = new Infragistics.Win.Misc.UltraLabel();
            this.lblBruttoBeitragJetzt = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBasisrente = new Infragistics.Win.Misc.UltraPanel();
            this.btnTariffinderBasisrente = new Common_UI.ButtonControls.TariffinderButton();
            this.btnRenteErfassenBasisrente = new Common_UI.ButtonControls.CalcButton();
            this.btnDetailBasisrente = new Common_UI.ButtonControls.DetailButton();
            this.neNettoRenteBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoBasisrente = new Common_UI.ButtonControls.InfoButton();
            this.btnBasisrenteRechner = new Common_UI.ButtonControls.CalcButton();
            this.neBruttoRenteBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragBasisrente = new Common_UI.Components.Input.CurrencyInput();
            this.neRenditeBasisrente = new Common_UI.Components.Input.PercentageInput();
            this.lblBasisrente = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBAV_DVPKPF = new Infragistics.Win.Misc.UltraPanel();
            this.btnTariffinderBAV_DVPKPF = new Common_UI.ButtonControls.TariffinderButton();
            this.btnRenteBAV_DVPKPF = new Common_UI.ButtonControls.CalcButton();
            this.btnDetailsBAV_DVPKPF = new Common_UI.ButtonControls.DetailButton();
            this.neNettoRenteBAV_DVPKPF = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitragBAV_DVPKPF = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoBAV_DVPKPF = new Common_UI.ButtonControls.InfoButton();
            this.btnBAVRechner_DVPKPF = new Common_UI.ButtonControls.CalcButton();
            this.neBruttoRenteBAV_DVPKPF = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragBAV_DVPKPF = new Common_UI.Components.Input.CurrencyInput();
            this.neRenditeBAV_DVPKPF = new Common_UI.Components.Input.PercentageInput();
            this.lblBAVVersorgungsweg_DVPKPF = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRiesterRente = new Infragistics.Win.Misc.UltraPanel();
            this.btnTariffinderRiester = new Common_UI.ButtonControls.TariffinderButton();
            this.btnRenteErfassenRiester = new Common_UI.ButtonControls.CalcButton();
            this.btnDetailsRiester = new Common_UI.ButtonControls.DetailButton();
            this.neNettoRenteRiester = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitragRiester = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoRiester = new Common_UI.ButtonControls.InfoButton();
            this.btnRiesterRechner = new Common_UI.ButtonControls.CalcButton();
            this.neBruttoRenteRiester = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragRiester = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoRenditeRiester = new Common_UI.Components.Input.PercentageInput();
            this.lblRiester = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPrivateRente = new Infragistics.Win.Misc.UltraPanel();
            this.btnTariffinderPrivateRente = new Common_UI.ButtonControls.TariffinderButton();
            this.btnRenteErfassenPrivateRente = new Common_UI.ButtonControls.CalcButton();
            this.btnDetailsPrivateRente = new Common_UI.ButtonControls.DetailButton();
            this.neNettoRentePrivateRente = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitragPrivateRente = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoPrivateRente = new Common_UI.ButtonControls.InfoButton();
            this.btnPrivateRenteRechner = new Common_UI.ButtonControls.CalcButton();
            this.neBruttoRentePrivateRente = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragPrivateRente = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoRenditePrivateRente = new Common_UI.Components.Input.PercentageInput();
            this.lblPrivateRente = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBAV_UKDZ = new Infragistics.Win.Misc.UltraPanel();
            this.btnRenteBAV_UKDZ = new Common_UI.ButtonControls.CalcButton();
            this.btnDetailsBAV_UKDZ = new Common_UI.ButtonControls.DetailButton();
            this.neNettoRenteBAV_UKDZ = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoBeitragBAV_UKDZ = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoBAV_UKDZ = new Common_UI.ButtonControls.InfoButton();
            this.btnBAVRechner_UKDZ = new Common_UI.ButtonControls.CalcButton();
            this.neBruttoRenteBAV_UKDZ = new Common_UI.Components.Input.CurrencyInput();
            this.neBruttoBeitragBAV_UKDZ = new Common_UI.Components.Input.CurrencyInput();
            this.neRenditeBAV_UKDZ = new Common_UI.Components.Input.PercentageInput();
            this.lblBAVVersorgungsweg_UKDZ = new Infragistics.Win.Misc.UltraLabel();
            this.toolTipBasisrente = new System.Windows.Forms.ToolTip(this.components);
            this.toolTipbAV_DVPKPF = new System.Windows.Forms.ToolTip(this.components);
            this.toolTipRiester = new System.Windows.Forms.ToolTip(this.components);
            this.toolTipPrivateRente = new System.Windows.Forms.ToolTip(this.components);
            this.toolTipbAV_UKDZ = new System.Windows.Forms.ToolTip(this.components);
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlTop.ClientArea.SuspendLayout();
            this.pnlTop.SuspendLayout();
            this.pnlBasisrente.ClientArea.SuspendLayout();
            this.pnlBasisrente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisrente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrente)).BeginInit();
            this.pnlBAV_DVPKPF.ClientArea.SuspendLayout();
            this.pnlBAV_DVPKPF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBAV_DVPKPF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAV_DVPKPF)).BeginInit();
            this.pnlRiesterRente.ClientArea.SuspendLayout();
            this.pnlRiesterRente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenditeRiester)).BeginInit();
            this.pnlPrivateRente.ClientArea.SuspendLayout();
            this.pnlPrivateRente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRentePrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragPrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRentePrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenditePrivateRente)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlBAV_UKDZ.ClientArea.SuspendLayout();
            this.pnlBAV_UKDZ.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAV_UKDZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlTop
            // 
            this.pnlTop.ClientArea.Controls.Add(this.lblTariffinder);
            this.pnlTop.ClientArea.Controls.Add(this.lblProduktvergleich);
            this.pnlTop.ClientArea.Controls.Add(this.label9);
            this.pnlTop.ClientArea.Controls.Add(this.lblNettorente);
            this.pnlTop.ClientArea.Controls.Add(this.lblNettobeitragJetzt);
            this.pnlTop.ClientArea.Controls.Add(this.label7);
            this.pnlTop.ClientArea.Controls.Add(this.lblBruttoRente);
            this.pnlTop.ClientArea.Controls.Add(this.lblBruttoBeitragJetzt);
            this.pnlTop.ClientArea.Controls.Add(this.label1);
            this.pnlTop.Location = new System.Drawing.Point(0, 0);
            this.pnlTop.Margin = new System.Windows.Forms.Padding(0);
            this.pnlTop.Name = "pnlTop";
            this.pnlTop.Size = new System.Drawing.Size(764, 44);
            this.pnlTop.TabIndex = 0;
            // 
            // lblTariffinder
            // 
            this.lblTariffinder.Location = new System.Drawing.Point(692, 0);
            this.lblTariffinder.Name = "lblTariffinder";
            this.lblTariffinder.Size = new System.Drawing.Size(67, 44);
            this.lblTariffinder.TabIndex = 9;
            this.lblTariffinder.Text = "Tariffinder";
            // 
            // lblProduktvergleich
            // 
            this.lblProduktvergleich.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblProduktvergleich.Location = new System.Drawing.Point(114, 0);
            this.lblProduktvergleich.Name = "lblProduktvergleich";
            this.lblProduktvergleich.Size = new System.Drawing.Size(86, 44);
            this.lblProduktvergleich.TabIndex = 8;
            this.lblProduktvergleich.Text = "Wirkungsgrad";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(640, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(54, 44);
            this.label9.TabIndex = 7;
            this.label9.Text = "Details";
            // 
            // lblNettorente
            // 
            this.lblNettorente.Location = new System.Drawing.Point(521, 0);
            this.lblNettorente.Name = "lblNettorente";
            this.lblNettorente.Size = new System.Drawing.Size(82, 44);
            this.lblNettorente.TabIndex = 6;
            this.lblNettorente.Text = "Nettorente p.M. 2030";
            // 
            // lblNettobeitragJetzt
            // 
            this.lblNettobeitragJetzt.Location = new System.Drawing.Point(316, 0);
            this.lblNettobeitragJetzt.Name = "lblNettobeitragJetzt";
            this.lblNettobeitragJetzt.Size = new System.Drawing.Size(82, 44);
            this.lblNettobeitragJetzt.TabIndex = 5;
            this.lblNettobeitragJetzt.Text = "Nettobeitrag p.M. 2007";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(610, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(36, 44);
            this.label7.TabIndex = 4;
            this.label7.Text = "Info";
            // 
            // lblBruttoRente
            // 
            this.lblBruttoRente.Location = new System.Drawing.Point(431, 0);
            this.lblBruttoRente.Name = "lblBruttoRente";
            this.lblBruttoRente.Size = new System.Drawing.Size(82, 44);
            this.lblBruttoRente.TabIndex = 3;
            this.lblBruttoRente.Text = "Bruttorente p.M. 2030";
            // 
            // lblBruttoBeitragJetzt
            // 
            this.lblBruttoBeitragJetzt.Location = new System.Drawing.Point(222, 0);
            this.lblBruttoBeitragJetzt.Name = "lblBruttoBeitragJetzt";
            this.lblBruttoBeitragJetzt.Size = new System.Drawing.Size(82, 44);
            this.lblBruttoBeitragJetzt.TabIndex = 2;
            this.lblBruttoBeitragJetzt.Text = "Bruttobeitrag p.M. 2007";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(49, 44);
            this.label1.TabIndex = 0;
            this.label1.Text = "Produkt";
            // 
            // pnlBasisrente
            // 
            this.pnlBasisrente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlBasisrente.ClientArea.Controls.Add(this.btnTariffinderBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.btnRenteErfassenBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.btnDetailBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.neNettoRenteBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.neNettoBeitragBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.btnInfoBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.btnBasisrenteRechner);
            this.pnlBasisrente.ClientArea.Controls.Add(this.neBruttoRenteBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.neBruttoBeitragBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.neRenditeBasisrente);
            this.pnlBasisrente.ClientArea.Controls.Add(this.lblBasisrente);
            this.pnlBasisrente.Location = new System.Drawing.Point(0, 0);
            this.pnlBasisrente.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBasisrente.Name = "pnlBasisrente";
            this.pnlBasisrente.Size = new System.Drawing.Size(764, 26);
            this.pnlBasisrente.TabIndex = 1;
            // 
            // btnTariffinderBasisrente
            // 
            this.btnTariffinderBasisrente.BackColor = System.Drawing.Color.Yellow;
            this.btnTariffinderBasisrente.ForeColor = System.Drawing.Color.Yellow;
            this.btnTariffinderBasisrente.Location = new System.Drawing.Point(714, 1);
            this.btnTariffinderBasisrente.Name = "btnTariffinderBasisrente";
            this.btnTariffinderBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnTariffinderBasisrente.TabIndex = 305;
            this.btnTariffinderBasisrente.TabStop = false;
            this.btnTariffinderBasisrente.Tag = "tariffinderButton";
            this.btnTariffinderBasisrente.Click += new System.EventHandler(this.btnTariffinderBasisrente_Click);
            // 
            // btnRenteErfassenBasisrente
            // 
            this.btnRenteErfassenBasisrente.BackColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenBasisrente.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenBasisrente.Location = new System.Drawing.Point(407, 2);
            this.btnRenteErfassenBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRenteErfassenBasisrente.Name = "btnRenteErfassenBasisrente";
            this.btnRenteErfassenBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnRenteErfassenBasisrente.TabIndex = 104;
            this.btnRenteErfassenBasisrente.TabStop = false;
            this.btnRenteErfassenBasisrente.Tag = "calcButton";
            this.btnRenteErfassenBasisrente.Click += new System.EventHandler(this.btnRenteErfassenBasisrente_Click);
            // 
            // btnDetailBasisrente
            // 
            this.btnDetailBasisrente.BackColor = System.Drawing.Color.Green;
            this.btnDetailBasisrente.ForeColor = System.Drawing.Color.Green;
            this.btnDetailBasisrente.Location = new System.Drawing.Point(655, 1);
            this.btnDetailBasisrente.Name = "btnDetailBasisrente";
            this.btnDetailBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnDetailBasisrente.TabIndex = 103;
            this.btnDetailBasisrente.TabStop = false;
            this.btnDetailBasisrente.Tag = "detailButton";
            this.btnDetailBasisrente.Click += new System.EventHandler(this.btnDetailBasisrente_Click);
            // 
            // neNettoRenteBasisrente
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenteBasisrente.Appearance = appearance1;
            this.neNettoRenteBasisrente.AutoSize = false;
            this.neNettoRenteBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenteBasisrente.Location = new System.Drawing.Point(521, 1);
            this.neNettoRenteBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenteBasisrente.MaskInput = "{currency:-9.2}";
            this.neNettoRenteBasisrente.Name = "neNettoRenteBasisrente";
            this.neNettoRenteBasisrente.PromptChar = ' ';
            this.neNettoRenteBasisrente.ReadOnly = true;
            this.neNettoRenteBasisrente.Size = new System.Drawing.Size(82, 22);
            this.neNettoRenteBasisrente.TabIndex = 102;
            this.neNettoRenteBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenteBasisrente.TabStop = false;
            // 
            // neNettoBeitragBasisrente
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitragBasisrente.Appearance = appearance2;
            this.neNettoBeitragBasisrente.AutoSize = false;
            this.neNettoBeitragBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitragBasisrente.Location = new System.Drawing.Point(316, 1);
            this.neNettoBeitragBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoBeitragBasisrente.MaskInput = "{currency:-9.2}";
            this.neNettoBeitragBasisrente.Name = "neNettoBeitragBasisrente";
            this.neNettoBeitragBasisrente.PromptChar = ' ';
            this.neNettoBeitragBasisrente.ReadOnly = true;
            this.neNettoBeitragBasisrente.Size = new System.Drawing.Size(82, 22);
            this.neNettoBeitragBasisrente.TabIndex = 101;
            this.neNettoBeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitragBasisrente.TabStop = false;
            // 
            // btnInfoBasisrente
            // 
            this.btnInfoBasisrente.BackColor = System.Drawing.Color.Red;
            this.btnInfoBasisrente.ForeColor = System.Drawing.Color.Red;
            this.btnInfoBasisrente.Location = new System.Drawing.Point(616, 1);
            this.btnInfoBasisrente.Name = "btnInfoBasisrente";
            this.btnInfoBasisrente.Size = new System.Drawing.Size(22, 22);
            this.btnInfoBasisrente.TabIndex = 100;
            this.btnInfoBasisrente.TabStop = false;
            this.btnInfoBasisrente.Tag = "infoButton";
            this.btnInfoBasisrente.Click += new System.EventHandler(this.btnInfoBasisrente_Click);
            // 
            // btnBasisrenteRechner
            // 
            this.btnBasisrenteRechner.BackColor = System.Drawing.Color.Blue;
            this.btnBasisrenteRechner.ForeColor = System.Drawing.Color.Blue;
            this.btnBasisrenteRechner.Location = new System.Drawing.Point(198, 1);
            this.btnBasisrenteRechner.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnBasisrenteRechner.Name = "btnBasisrenteRechner";
            this.btnBasisrenteRechner.Size = new System.Drawing.Size(22, 22);
            this.btnBasisrenteRechner.TabIndex = 5;
            this.btnBasisrenteRechner.TabStop = false;
            this.btnBasisrenteRechner.Tag = "calcButton";
            this.btnBasisrenteRechner.Click += new System.EventHandler(this.btnBasisrenteRechner_Click);
            // 
            // neBruttoRenteBasisrente
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoRenteBasisrente.Appearance = appearance3;
            this.neBruttoRenteBasisrente.AutoSize = false;
            this.neBruttoRenteBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoRenteBasisrente.Location = new System.Drawing.Point(431, 1);
            this.neBruttoRenteBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoRenteBasisrente.MaskInput = "{currency:-9.2}";
            this.neBruttoRenteBasisrente.Name = "neBruttoRenteBasisrente";
            this.neBruttoRenteBasisrente.PromptChar = ' ';
            this.neBruttoRenteBasisrente.ReadOnly = true;
            this.neBruttoRenteBasisrente.Size = new System.Drawing.Size(82, 22);
            this.neBruttoRenteBasisrente.TabIndex = 4;
            this.neBruttoRenteBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoRenteBasisrente.TabStop = false;
            // 
            // neBruttoBeitragBasisrente
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragBasisrente.Appearance = appearance4;
            this.neBruttoBeitragBasisrente.AutoSize = false;
            this.neBruttoBeitragBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoBeitragBasisrente.Location = new System.Drawing.Point(222, 1);
            this.neBruttoBeitragBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoBeitragBasisrente.MaskInput = "{currency:-9.2}";
            this.neBruttoBeitragBasisrente.Name = "neBruttoBeitragBasisrente";
            this.neBruttoBeitragBasisrente.PromptChar = ' ';
            this.neBruttoBeitragBasisrente.ReadOnly = true;
            this.neBruttoBeitragBasisrente.Size = new System.Drawing.Size(82, 22);
            this.neBruttoBeitragBasisrente.TabIndex = 3;
            this.neBruttoBeitragBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragBasisrente.TabStop = false;
            // 
            // neRenditeBasisrente
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBasisrente.Appearance = appearance5;
            this.neRenditeBasisrente.AutoSize = false;
            this.neRenditeBasisrente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neRenditeBasisrente.DataFilter = percentageDataFilter1;
            this.neRenditeBasisrente.Location = new System.Drawing.Point(129, 1);
            this.neRenditeBasisrente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neRenditeBasisrente.MaskInput = "-nnn.nn\\%";
            this.neRenditeBasisrente.MaxValue = 100;
            this.neRenditeBasisrente.Name = "neRenditeBasisrente";
            this.neRenditeBasisrente.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBasisrente.PromptChar = ' ';
            this.neRenditeBasisrente.ReadOnly = true;
            this.neRenditeBasisrente.Size = new System.Drawing.Size(62, 22);
            this.neRenditeBasisrente.TabIndex = 2;
            this.neRenditeBasisrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBasisrente.TabStop = false;
            // 
            // lblBasisrente
            // 
            this.lblBasisrente.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.lblBasisrente.Location = new System.Drawing.Point(3, 1);
            this.lblBasisrente.Name = "lblBasisrente";
            this.lblBasisrente.Size = new System.Drawing.Size(124, 22);
            this.lblBasisrente.TabIndex = 1;
            this.lblBasisrente.Text = "Basisrente";
            // 
            // pnlBAV_DVPKPF
            // 
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.btnTariffinderBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.btnRenteBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.btnDetailsBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.neNettoRenteBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.neNettoBeitragBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.btnInfoBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.btnBAVRechner_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.neBruttoRenteBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.neBruttoBeitragBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.neRenditeBAV_DVPKPF);
            this.pnlBAV_DVPKPF.ClientArea.Controls.Add(this.lblBAVVersorgungsweg_DVPKPF);
            this.pnlBAV_DVPKPF.Location = new System.Drawing.Point(0, 26);
            this.pnlBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBAV_DVPKPF.Name = "pnlBAV_DVPKPF";
            this.pnlBAV_DVPKPF.Size = new System.Drawing.Size(764, 26);
            this.pnlBAV_DVPKPF.TabIndex = 5;
            // 
            // btnTariffinderBAV_DVPKPF
            // 
            this.btnTariffinderBAV_DVPKPF.BackColor = System.Drawing.Color.Yellow;
            this.btnTariffinderBAV_DVPKPF.ForeColor = System.Drawing.Color.Yellow;
            this.btnTariffinderBAV_DVPKPF.Location = new System.Drawing.Point(714, 1);
            this.btnTariffinderBAV_DVPKPF.Name = "btnTariffinderBAV_DVPKPF";
            this.btnTariffinderBAV_DVPKPF.Size = new System.Drawing.Size(22, 22);
            this.btnTariffinderBAV_DVPKPF.TabIndex = 306;
            this.btnTariffinderBAV_DVPKPF.TabStop = false;
            this.btnTariffinderBAV_DVPKPF.Tag = "tariffinderButton";
            this.btnTariffinderBAV_DVPKPF.Click += new System.EventHandler(this.btnTariffinderBAV_DVPKPF_Click);
            // 
            // btnRenteBAV_DVPKPF
            // 
            this.btnRenteBAV_DVPKPF.BackColor = System.Drawing.Color.Blue;
            this.btnRenteBAV_DVPKPF.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteBAV_DVPKPF.Location = new System.Drawing.Point(407, 2);
            this.btnRenteBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRenteBAV_DVPKPF.Name = "btnRenteBAV_DVPKPF";
            this.btnRenteBAV_DVPKPF.Size = new System.Drawing.Size(22, 22);
            this.btnRenteBAV_DVPKPF.TabIndex = 104;
            this.btnRenteBAV_DVPKPF.TabStop = false;
            this.btnRenteBAV_DVPKPF.Tag = "calcButton";
            this.btnRenteBAV_DVPKPF.Click += new System.EventHandler(this.btnRenteBAV_DVPKPF_Click);
            // 
            // btnDetailsBAV_DVPKPF
            // 
            this.btnDetailsBAV_DVPKPF.BackColor = System.Drawing.Color.Green;
            this.btnDetailsBAV_DVPKPF.ForeColor = System.Drawing.Color.Green;
            this.btnDetailsBAV_DVPKPF.Location = new System.Drawing.Point(655, 1);
            this.btnDetailsBAV_DVPKPF.Name = "btnDetailsBAV_DVPKPF";
            this.btnDetailsBAV_DVPKPF.Size = new System.Drawing.Size(22, 22);
            this.btnDetailsBAV_DVPKPF.TabIndex = 103;
            this.btnDetailsBAV_DVPKPF.TabStop = false;
            this.btnDetailsBAV_DVPKPF.Tag = "detailButton";
            this.btnDetailsBAV_DVPKPF.Click += new System.EventHandler(this.btnDetailsBAV_DVPKPF_Click);
            // 
            // neNettoRenteBAV_DVPKPF
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenteBAV_DVPKPF.Appearance = appearance6;
            this.neNettoRenteBAV_DVPKPF.AutoSize = false;
            this.neNettoRenteBAV_DVPKPF.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenteBAV_DVPKPF.Location = new System.Drawing.Point(521, 1);
            this.neNettoRenteBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenteBAV_DVPKPF.MaskInput = "{currency:-9.2}";
            this.neNettoRenteBAV_DVPKPF.Name = "neNettoRenteBAV_DVPKPF";
            this.neNettoRenteBAV_DVPKPF.PromptChar = ' ';
            this.neNettoRenteBAV_DVPKPF.ReadOnly = true;
            this.neNettoRenteBAV_DVPKPF.Size = new System.Drawing.Size(82, 22);
            this.neNettoRenteBAV_DVPKPF.TabIndex = 102;
            this.neNettoRenteBAV_DVPKPF.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenteBAV_DVPKPF.TabStop = false;
            // 
            // neNettoBeitragBAV_DVPKPF
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitragBAV_DVPKPF.Appearance = appearance7;
            this.neNettoBeitragBAV_DVPKPF.AutoSize = false;
            this.neNettoBeitragBAV_DVPKPF.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitragBAV_DVPKPF.Location = new System.Drawing.Point(316, 1);
            this.neNettoBeitragBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoBeitragBAV_DVPKPF.MaskInput = "{currency:-9.2}";
            this.neNettoBeitragBAV_DVPKPF.Name = "neNettoBeitragBAV_DVPKPF";
            this.neNettoBeitragBAV_DVPKPF.PromptChar = ' ';
            this.neNettoBeitragBAV_DVPKPF.ReadOnly = true;
            this.neNettoBeitragBAV_DVPKPF.Size = new System.Drawing.Size(82, 22);
            this.neNettoBeitragBAV_DVPKPF.TabIndex = 101;
            this.neNettoBeitragBAV_DVPKPF.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitragBAV_DVPKPF.TabStop = false;
            // 
            // btnInfoBAV_DVPKPF
            // 
            this.btnInfoBAV_DVPKPF.BackColor = System.Drawing.Color.Red;
            this.btnInfoBAV_DVPKPF.ForeColor = System.Drawing.Color.Red;
            this.btnInfoBAV_DVPKPF.Location = new System.Drawing.Point(616, 1);
            this.btnInfoBAV_DVPKPF.Name = "btnInfoBAV_DVPKPF";
            this.btnInfoBAV_DVPKPF.Size = new System.Drawing.Size(22, 22);
            this.btnInfoBAV_DVPKPF.TabIndex = 100;
            this.btnInfoBAV_DVPKPF.TabStop = false;
            this.btnInfoBAV_DVPKPF.Tag = "infoButton";
            this.btnInfoBAV_DVPKPF.Click += new System.EventHandler(this.btnInfoBAV_DVPKPF_Click);
            // 
            // btnBAVRechner_DVPKPF
            // 
            this.btnBAVRechner_DVPKPF.BackColor = System.Drawing.Color.Blue;
            this.btnBAVRechner_DVPKPF.ForeColor = System.Drawing.Color.Blue;
            this.btnBAVRechner_DVPKPF.Location = new System.Drawing.Point(198, 1);
            this.btnBAVRechner_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnBAVRechner_DVPKPF.Name = "btnBAVRechner_DVPKPF";
            this.btnBAVRechner_DVPKPF.Size = new System.Drawing.Size(22, 22);
            this.btnBAVRechner_DVPKPF.TabIndex = 6;
            this.btnBAVRechner_DVPKPF.TabStop = false;
            this.btnBAVRechner_DVPKPF.Tag = "calcButton";
            this.btnBAVRechner_DVPKPF.Click += new System.EventHandler(this.btnBAVRechner_DVPKPF_Click);
            // 
            // neBruttoRenteBAV_DVPKPF
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoRenteBAV_DVPKPF.Appearance = appearance8;
            this.neBruttoRenteBAV_DVPKPF.AutoSize = false;
            this.neBruttoRenteBAV_DVPKPF.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoRenteBAV_DVPKPF.Location = new System.Drawing.Point(431, 1);
            this.neBruttoRenteBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoRenteBAV_DVPKPF.MaskInput = "{currency:-9.2}";
            this.neBruttoRenteBAV_DVPKPF.Name = "neBruttoRenteBAV_DVPKPF";
            this.neBruttoRenteBAV_DVPKPF.PromptChar = ' ';
            this.neBruttoRenteBAV_DVPKPF.ReadOnly = true;
            this.neBruttoRenteBAV_DVPKPF.Size = new System.Drawing.Size(82, 22);
            this.neBruttoRenteBAV_DVPKPF.TabIndex = 4;
            this.neBruttoRenteBAV_DVPKPF.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoRenteBAV_DVPKPF.TabStop = false;
            // 
            // neBruttoBeitragBAV_DVPKPF
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragBAV_DVPKPF.Appearance = appearance9;
            this.neBruttoBeitragBAV_DVPKPF.AutoSize = false;
            this.neBruttoBeitragBAV_DVPKPF.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoBeitragBAV_DVPKPF.Location = new System.Drawing.Point(222, 1);
            this.neBruttoBeitragBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoBeitragBAV_DVPKPF.MaskInput = "{currency:-9.2}";
            this.neBruttoBeitragBAV_DVPKPF.Name = "neBruttoBeitragBAV_DVPKPF";
            this.neBruttoBeitragBAV_DVPKPF.PromptChar = ' ';
            this.neBruttoBeitragBAV_DVPKPF.ReadOnly = true;
            this.neBruttoBeitragBAV_DVPKPF.Size = new System.Drawing.Size(82, 22);
            this.neBruttoBeitragBAV_DVPKPF.TabIndex = 3;
            this.neBruttoBeitragBAV_DVPKPF.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragBAV_DVPKPF.TabStop = false;
            // 
            // neRenditeBAV_DVPKPF
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAV_DVPKPF.Appearance = appearance10;
            this.neRenditeBAV_DVPKPF.AutoSize = false;
            this.neRenditeBAV_DVPKPF.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neRenditeBAV_DVPKPF.DataFilter = percentageDataFilter2;
            this.neRenditeBAV_DVPKPF.Location = new System.Drawing.Point(129, 1);
            this.neRenditeBAV_DVPKPF.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neRenditeBAV_DVPKPF.MaskInput = "-nnn.nn\\%";
            this.neRenditeBAV_DVPKPF.MaxValue = 100;
            this.neRenditeBAV_DVPKPF.Name = "neRenditeBAV_DVPKPF";
            this.neRenditeBAV_DVPKPF.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAV_DVPKPF.PromptChar = ' ';
            this.neRenditeBAV_DVPKPF.ReadOnly = true;
            this.neRenditeBAV_DVPKPF.Size = new System.Drawing.Size(62, 22);
            this.neRenditeBAV_DVPKPF.TabIndex = 2;
            this.neRenditeBAV_DVPKPF.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAV_DVPKPF.TabStop = false;
            // 
            // lblBAVVersorgungsweg_DVPKPF
            // 
            this.lblBAVVersorgungsweg_DVPKPF.Location = new System.Drawing.Point(3, 1);
            this.lblBAVVersorgungsweg_DVPKPF.Name = "lblBAVVersorgungsweg_DVPKPF";
            this.lblBAVVersorgungsweg_DVPKPF.Size = new System.Drawing.Size(124, 22);
            this.lblBAVVersorgungsweg_DVPKPF.TabIndex = 7;
            this.lblBAVVersorgungsweg_DVPKPF.Text = "bAV (§ 3 Nr. 63 EStG)";
            // 
            // pnlRiesterRente
            // 
            this.pnlRiesterRente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlRiesterRente.ClientArea.Controls.Add(this.btnTariffinderRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.btnRenteErfassenRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.btnDetailsRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.neNettoRenteRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.neNettoBeitragRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.btnInfoRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.btnRiesterRechner);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.neBruttoRenteRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.neBruttoBeitragRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.neNettoRenditeRiester);
            this.pnlRiesterRente.ClientArea.Controls.Add(this.lblRiester);
            this.pnlRiesterRente.Location = new System.Drawing.Point(0, 78);
            this.pnlRiesterRente.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRiesterRente.Name = "pnlRiesterRente";
            this.pnlRiesterRente.Size = new System.Drawing.Size(764, 26);
            this.pnlRiesterRente.TabIndex = 6;
            // 
            // btnTariffinderRiester
            // 
            this.btnTariffinderRiester.BackColor = System.Drawing.Color.Yellow;
            this.btnTariffinderRiester.ForeColor = System.Drawing.Color.Yellow;
            this.btnTariffinderRiester.Location = new System.Drawing.Point(714, 1);
            this.btnTariffinderRiester.Name = "btnTariffinderRiester";
            this.btnTariffinderRiester.Size = new System.Drawing.Size(22, 22);
            this.btnTariffinderRiester.TabIndex = 306;
            this.btnTariffinderRiester.TabStop = false;
            this.btnTariffinderRiester.Tag = "tariffinderButton";
            this.btnTariffinderRiester.Click += new System.EventHandler(this.btnTariffinderRiester_Click);
            // 
            // btnRenteErfassenRiester
            // 
            this.btnRenteErfassenRiester.BackColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenRiester.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenRiester.Location = new System.Drawing.Point(407, 2);
            this.btnRenteErfassenRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRenteErfassenRiester.Name = "btnRenteErfassenRiester";
            this.btnRenteErfassenRiester.Size = new System.Drawing.Size(22, 22);
            this.btnRenteErfassenRiester.TabIndex = 104;
            this.btnRenteErfassenRiester.TabStop = false;
            this.btnRenteErfassenRiester.Tag = "calcButton";
            this.btnRenteErfassenRiester.Click += new System.EventHandler(this.btnRenteErfassenRiester_Click);
            // 
            // btnDetailsRiester
            // 
            this.btnDetailsRiester.BackColor = System.Drawing.Color.Green;
            this.btnDetailsRiester.ForeColor = System.Drawing.Color.Green;
            this.btnDetailsRiester.Location = new System.Drawing.Point(655, 1);
            this.btnDetailsRiester.Name = "btnDetailsRiester";
            this.btnDetailsRiester.Size = new System.Drawing.Size(22, 22);
            this.btnDetailsRiester.TabIndex = 103;
            this.btnDetailsRiester.TabStop = false;
            this.btnDetailsRiester.Tag = "detailButton";
            this.btnDetailsRiester.Click += new System.EventHandler(this.btnDetailsRiester_Click);
            // 
            // neNettoRenteRiester
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenteRiester.Appearance = appearance11;
            this.neNettoRenteRiester.AutoSize = false;
            this.neNettoRenteRiester.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenteRiester.Location = new System.Drawing.Point(521, 1);
            this.neNettoRenteRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenteRiester.MaskInput = "{currency:-9.2}";
            this.neNettoRenteRiester.Name = "neNettoRenteRiester";
            this.neNettoRenteRiester.PromptChar = ' ';
            this.neNettoRenteRiester.ReadOnly = true;
            this.neNettoRenteRiester.Size = new System.Drawing.Size(82, 22);
            this.neNettoRenteRiester.TabIndex = 102;
            this.neNettoRenteRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenteRiester.TabStop = false;
            // 
            // neNettoBeitragRiester
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitragRiester.Appearance = appearance12;
            this.neNettoBeitragRiester.AutoSize = false;
            this.neNettoBeitragRiester.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitragRiester.Location = new System.Drawing.Point(316, 1);
            this.neNettoBeitragRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoBeitragRiester.MaskInput = "{currency:-9.2}";
            this.neNettoBeitragRiester.Name = "neNettoBeitragRiester";
            this.neNettoBeitragRiester.PromptChar = ' ';
            this.neNettoBeitragRiester.ReadOnly = true;
            this.neNettoBeitragRiester.Size = new System.Drawing.Size(82, 22);
            this.neNettoBeitragRiester.TabIndex = 101;
            this.neNettoBeitragRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitragRiester.TabStop = false;
            // 
            // btnInfoRiester
            // 
            this.btnInfoRiester.BackColor = System.Drawing.Color.Red;
            this.btnInfoRiester.ForeColor = System.Drawing.Color.Red;
            this.btnInfoRiester.Location = new System.Drawing.Point(616, 1);
            this.btnInfoRiester.Name = "btnInfoRiester";
            this.btnInfoRiester.Size = new System.Drawing.Size(22, 22);
            this.btnInfoRiester.TabIndex = 100;
            this.btnInfoRiester.TabStop = false;
            this.btnInfoRiester.Tag = "infoButton";
            this.btnInfoRiester.Click += new System.EventHandler(this.btnInfoRiester_Click);
            // 
            // btnRiesterRechner
            // 
            this.btnRiesterRechner.BackColor = System.Drawing.Color.Blue;
            this.btnRiesterRechner.ForeColor = System.Drawing.Color.Blue;
            this.btnRiesterRechner.Location = new System.Drawing.Point(198, 1);
            this.btnRiesterRechner.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRiesterRechner.Name = "btnRiesterRechner";
            this.btnRiesterRechner.Size = new System.Drawing.Size(22, 22);
            this.btnRiesterRechner.TabIndex = 7;
            this.btnRiesterRechner.TabStop = false;
            this.btnRiesterRechner.Tag = "calcButton";
            this.btnRiesterRechner.Click += new System.EventHandler(this.btnRiesterRechner_Click);
            // 
            // neBruttoRenteRiester
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoRenteRiester.Appearance = appearance13;
            this.neBruttoRenteRiester.AutoSize = false;
            this.neBruttoRenteRiester.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoRenteRiester.Location = new System.Drawing.Point(431, 1);
            this.neBruttoRenteRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoRenteRiester.MaskInput = "{currency:-9.2}";
            this.neBruttoRenteRiester.Name = "neBruttoRenteRiester";
            this.neBruttoRenteRiester.PromptChar = ' ';
            this.neBruttoRenteRiester.ReadOnly = true;
            this.neBruttoRenteRiester.Size = new System.Drawing.Size(82, 22);
            this.neBruttoRenteRiester.TabIndex = 4;
            this.neBruttoRenteRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoRenteRiester.TabStop = false;
            // 
            // neBruttoBeitragRiester
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragRiester.Appearance = appearance14;
            this.neBruttoBeitragRiester.AutoSize = false;
            this.neBruttoBeitragRiester.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoBeitragRiester.Location = new System.Drawing.Point(222, 1);
            this.neBruttoBeitragRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoBeitragRiester.MaskInput = "{currency:-9.2}";
            this.neBruttoBeitragRiester.Name = "neBruttoBeitragRiester";
            this.neBruttoBeitragRiester.PromptChar = ' ';
            this.neBruttoBeitragRiester.ReadOnly = true;
            this.neBruttoBeitragRiester.Size = new System.Drawing.Size(82, 22);
            this.neBruttoBeitragRiester.TabIndex = 3;
            this.neBruttoBeitragRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragRiester.TabStop = false;
            // 
            // neNettoRenditeRiester
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenditeRiester.Appearance = appearance15;
            this.neNettoRenditeRiester.AutoSize = false;
            this.neNettoRenditeRiester.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenditeRiester.DataFilter = percentageDataFilter3;
            this.neNettoRenditeRiester.Location = new System.Drawing.Point(129, 1);
            this.neNettoRenditeRiester.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenditeRiester.MaskInput = "-nnn.nn\\%";
            this.neNettoRenditeRiester.MaxValue = 100;
            this.neNettoRenditeRiester.Name = "neNettoRenditeRiester";
            this.neNettoRenditeRiester.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neNettoRenditeRiester.PromptChar = ' ';
            this.neNettoRenditeRiester.ReadOnly = true;
            this.neNettoRenditeRiester.Size = new System.Drawing.Size(62, 22);
            this.neNettoRenditeRiester.TabIndex = 2;
            this.neNettoRenditeRiester.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenditeRiester.TabStop = false;
            // 
            // lblRiester
            // 
            this.lblRiester.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.lblRiester.Location = new System.Drawing.Point(3, 1);
            this.lblRiester.Name = "lblRiester";
            this.lblRiester.Size = new System.Drawing.Size(124, 22);
            this.lblRiester.TabIndex = 1;
            this.lblRiester.Text = "Riester-Rente";
            // 
            // pnlPrivateRente
            // 
            this.pnlPrivateRente.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnTariffinderPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnRenteErfassenPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnDetailsPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.neNettoRentePrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.neNettoBeitragPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnInfoPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnPrivateRenteRechner);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.neBruttoRentePrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.neBruttoBeitragPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.neNettoRenditePrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.lblPrivateRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(0, 104);
            this.pnlPrivateRente.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(764, 26);
            this.pnlPrivateRente.TabIndex = 7;
            // 
            // btnTariffinderPrivateRente
            // 
            this.btnTariffinderPrivateRente.BackColor = System.Drawing.Color.Yellow;
            this.btnTariffinderPrivateRente.ForeColor = System.Drawing.Color.Yellow;
            this.btnTariffinderPrivateRente.Location = new System.Drawing.Point(714, 1);
            this.btnTariffinderPrivateRente.Name = "btnTariffinderPrivateRente";
            this.btnTariffinderPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.btnTariffinderPrivateRente.TabIndex = 306;
            this.btnTariffinderPrivateRente.TabStop = false;
            this.btnTariffinderPrivateRente.Tag = "tariffinderButton";
            this.btnTariffinderPrivateRente.Click += new System.EventHandler(this.btnTariffinderPrivateRente_Click);
            // 
            // btnRenteErfassenPrivateRente
            // 
            this.btnRenteErfassenPrivateRente.BackColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenPrivateRente.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteErfassenPrivateRente.Location = new System.Drawing.Point(407, 2);
            this.btnRenteErfassenPrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRenteErfassenPrivateRente.Name = "btnRenteErfassenPrivateRente";
            this.btnRenteErfassenPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.btnRenteErfassenPrivateRente.TabIndex = 104;
            this.btnRenteErfassenPrivateRente.TabStop = false;
            this.btnRenteErfassenPrivateRente.Tag = "calcButton";
            this.btnRenteErfassenPrivateRente.Click += new System.EventHandler(this.btnRenteErfassenPrivateRente_Click);
            // 
            // btnDetailsPrivateRente
            // 
            this.btnDetailsPrivateRente.BackColor = System.Drawing.Color.Green;
            this.btnDetailsPrivateRente.ForeColor = System.Drawing.Color.Green;
            this.btnDetailsPrivateRente.Location = new System.Drawing.Point(655, 1);
            this.btnDetailsPrivateRente.Name = "btnDetailsPrivateRente";
            this.btnDetailsPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.btnDetailsPrivateRente.TabIndex = 103;
            this.btnDetailsPrivateRente.TabStop = false;
            this.btnDetailsPrivateRente.Tag = "detailButton";
            this.btnDetailsPrivateRente.Click += new System.EventHandler(this.btnDetailsPrivateRente_Click);
            // 
            // neNettoRentePrivateRente
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRentePrivateRente.Appearance = appearance16;
            this.neNettoRentePrivateRente.AutoSize = false;
            this.neNettoRentePrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRentePrivateRente.Location = new System.Drawing.Point(521, 1);
            this.neNettoRentePrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRentePrivateRente.MaskInput = "{currency:-9.2}";
            this.neNettoRentePrivateRente.Name = "neNettoRentePrivateRente";
            this.neNettoRentePrivateRente.PromptChar = ' ';
            this.neNettoRentePrivateRente.ReadOnly = true;
            this.neNettoRentePrivateRente.Size = new System.Drawing.Size(82, 22);
            this.neNettoRentePrivateRente.TabIndex = 102;
            this.neNettoRentePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRentePrivateRente.TabStop = false;
            // 
            // neNettoBeitragPrivateRente
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitragPrivateRente.Appearance = appearance17;
            this.neNettoBeitragPrivateRente.AutoSize = false;
            this.neNettoBeitragPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitragPrivateRente.Location = new System.Drawing.Point(316, 1);
            this.neNettoBeitragPrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoBeitragPrivateRente.MaskInput = "{currency:-9.2}";
            this.neNettoBeitragPrivateRente.Name = "neNettoBeitragPrivateRente";
            this.neNettoBeitragPrivateRente.PromptChar = ' ';
            this.neNettoBeitragPrivateRente.ReadOnly = true;
            this.neNettoBeitragPrivateRente.Size = new System.Drawing.Size(82, 22);
            this.neNettoBeitragPrivateRente.TabIndex = 101;
            this.neNettoBeitragPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitragPrivateRente.TabStop = false;
            // 
            // btnInfoPrivateRente
            // 
            this.btnInfoPrivateRente.BackColor = System.Drawing.Color.Red;
            this.btnInfoPrivateRente.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPrivateRente.Location = new System.Drawing.Point(616, 1);
            this.btnInfoPrivateRente.Name = "btnInfoPrivateRente";
            this.btnInfoPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.btnInfoPrivateRente.TabIndex = 100;
            this.btnInfoPrivateRente.TabStop = false;
            this.btnInfoPrivateRente.Tag = "infoButton";
            this.btnInfoPrivateRente.Click += new System.EventHandler(this.btnInfoPrivateRente_Click);
            // 
            // btnPrivateRenteRechner
            // 
            this.btnPrivateRenteRechner.BackColor = System.Drawing.Color.Blue;
            this.btnPrivateRenteRechner.ForeColor = System.Drawing.Color.Blue;
            this.btnPrivateRenteRechner.Location = new System.Drawing.Point(198, 1);
            this.btnPrivateRenteRechner.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnPrivateRenteRechner.Name = "btnPrivateRenteRechner";
            this.btnPrivateRenteRechner.Size = new System.Drawing.Size(22, 22);
            this.btnPrivateRenteRechner.TabIndex = 7;
            this.btnPrivateRenteRechner.TabStop = false;
            this.btnPrivateRenteRechner.Tag = "calcButton";
            this.btnPrivateRenteRechner.Click += new System.EventHandler(this.btnPrivateRenteRechner_Click);
            // 
            // neBruttoRentePrivateRente
            // 
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoRentePrivateRente.Appearance = appearance18;
            this.neBruttoRentePrivateRente.AutoSize = false;
            this.neBruttoRentePrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoRentePrivateRente.Location = new System.Drawing.Point(431, 1);
            this.neBruttoRentePrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoRentePrivateRente.MaskInput = "{currency:-9.2}";
            this.neBruttoRentePrivateRente.Name = "neBruttoRentePrivateRente";
            this.neBruttoRentePrivateRente.PromptChar = ' ';
            this.neBruttoRentePrivateRente.ReadOnly = true;
            this.neBruttoRentePrivateRente.Size = new System.Drawing.Size(82, 22);
            this.neBruttoRentePrivateRente.TabIndex = 4;
            this.neBruttoRentePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoRentePrivateRente.TabStop = false;
            // 
            // neBruttoBeitragPrivateRente
            // 
            appearance19.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance19.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragPrivateRente.Appearance = appearance19;
            this.neBruttoBeitragPrivateRente.AutoSize = false;
            this.neBruttoBeitragPrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoBeitragPrivateRente.Location = new System.Drawing.Point(222, 1);
            this.neBruttoBeitragPrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoBeitragPrivateRente.MaskInput = "{currency:-9.2}";
            this.neBruttoBeitragPrivateRente.Name = "neBruttoBeitragPrivateRente";
            this.neBruttoBeitragPrivateRente.PromptChar = ' ';
            this.neBruttoBeitragPrivateRente.ReadOnly = true;
            this.neBruttoBeitragPrivateRente.Size = new System.Drawing.Size(82, 22);
            this.neBruttoBeitragPrivateRente.TabIndex = 3;
            this.neBruttoBeitragPrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragPrivateRente.TabStop = false;
            // 
            // neNettoRenditePrivateRente
            // 
            appearance20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance20.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenditePrivateRente.Appearance = appearance20;
            this.neNettoRenditePrivateRente.AutoSize = false;
            this.neNettoRenditePrivateRente.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenditePrivateRente.DataFilter = percentageDataFilter4;
            this.neNettoRenditePrivateRente.Location = new System.Drawing.Point(129, 1);
            this.neNettoRenditePrivateRente.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenditePrivateRente.MaskInput = "-nnn.nn\\%";
            this.neNettoRenditePrivateRente.MaxValue = 100;
            this.neNettoRenditePrivateRente.Name = "neNettoRenditePrivateRente";
            this.neNettoRenditePrivateRente.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neNettoRenditePrivateRente.PromptChar = ' ';
            this.neNettoRenditePrivateRente.ReadOnly = true;
            this.neNettoRenditePrivateRente.Size = new System.Drawing.Size(62, 22);
            this.neNettoRenditePrivateRente.TabIndex = 2;
            this.neNettoRenditePrivateRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenditePrivateRente.TabStop = false;
            // 
            // lblPrivateRente
            // 
            this.lblPrivateRente.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.lblPrivateRente.Location = new System.Drawing.Point(3, 1);
            this.lblPrivateRente.Name = "lblPrivateRente";
            this.lblPrivateRente.Size = new System.Drawing.Size(124, 22);
            this.lblPrivateRente.TabIndex = 1;
            this.lblPrivateRente.Text = "private Rente";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBasisrente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_DVPKPF);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAV_UKDZ);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiesterRente);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 50);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(764, 132);
            this.flowLayoutPanel1.TabIndex = 8;
            // 
            // pnlBAV_UKDZ
            // 
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.btnRenteBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.btnDetailsBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.neNettoRenteBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.neNettoBeitragBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.btnInfoBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.btnBAVRechner_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.neBruttoRenteBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.neBruttoBeitragBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.neRenditeBAV_UKDZ);
            this.pnlBAV_UKDZ.ClientArea.Controls.Add(this.lblBAVVersorgungsweg_UKDZ);
            this.pnlBAV_UKDZ.Location = new System.Drawing.Point(0, 52);
            this.pnlBAV_UKDZ.Margin = new System.Windows.Forms.Padding(0);
            this.pnlBAV_UKDZ.Name = "pnlBAV_UKDZ";
            this.pnlBAV_UKDZ.Size = new System.Drawing.Size(764, 26);
            this.pnlBAV_UKDZ.TabIndex = 8;
            // 
            // btnRenteBAV_UKDZ
            // 
            this.btnRenteBAV_UKDZ.BackColor = System.Drawing.Color.Blue;
            this.btnRenteBAV_UKDZ.ForeColor = System.Drawing.Color.Blue;
            this.btnRenteBAV_UKDZ.Location = new System.Drawing.Point(407, 2);
            this.btnRenteBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnRenteBAV_UKDZ.Name = "btnRenteBAV_UKDZ";
            this.btnRenteBAV_UKDZ.Size = new System.Drawing.Size(22, 22);
            this.btnRenteBAV_UKDZ.TabIndex = 104;
            this.btnRenteBAV_UKDZ.TabStop = false;
            this.btnRenteBAV_UKDZ.Tag = "calcButton";
            this.btnRenteBAV_UKDZ.Click += new System.EventHandler(this.btnRenteBAV_UKDZ_Click);
            // 
            // btnDetailsBAV_UKDZ
            // 
            this.btnDetailsBAV_UKDZ.BackColor = System.Drawing.Color.Green;
            this.btnDetailsBAV_UKDZ.ForeColor = System.Drawing.Color.Green;
            this.btnDetailsBAV_UKDZ.Location = new System.Drawing.Point(655, 1);
            this.btnDetailsBAV_UKDZ.Name = "btnDetailsBAV_UKDZ";
            this.btnDetailsBAV_UKDZ.Size = new System.Drawing.Size(22, 22);
            this.btnDetailsBAV_UKDZ.TabIndex = 103;
            this.btnDetailsBAV_UKDZ.TabStop = false;
            this.btnDetailsBAV_UKDZ.Tag = "detailButton";
            this.btnDetailsBAV_UKDZ.Click += new System.EventHandler(this.btnDetailsBAV_UKDZ_Click);
            // 
            // neNettoRenteBAV_UKDZ
            // 
            appearance21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoRenteBAV_UKDZ.Appearance = appearance21;
            this.neNettoRenteBAV_UKDZ.AutoSize = false;
            this.neNettoRenteBAV_UKDZ.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoRenteBAV_UKDZ.Location = new System.Drawing.Point(521, 1);
            this.neNettoRenteBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoRenteBAV_UKDZ.MaskInput = "{currency:-9.2}";
            this.neNettoRenteBAV_UKDZ.Name = "neNettoRenteBAV_UKDZ";
            this.neNettoRenteBAV_UKDZ.PromptChar = ' ';
            this.neNettoRenteBAV_UKDZ.ReadOnly = true;
            this.neNettoRenteBAV_UKDZ.Size = new System.Drawing.Size(82, 22);
            this.neNettoRenteBAV_UKDZ.TabIndex = 102;
            this.neNettoRenteBAV_UKDZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoRenteBAV_UKDZ.TabStop = false;
            // 
            // neNettoBeitragBAV_UKDZ
            // 
            appearance22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance22.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoBeitragBAV_UKDZ.Appearance = appearance22;
            this.neNettoBeitragBAV_UKDZ.AutoSize = false;
            this.neNettoBeitragBAV_UKDZ.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoBeitragBAV_UKDZ.Location = new System.Drawing.Point(316, 1);
            this.neNettoBeitragBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neNettoBeitragBAV_UKDZ.MaskInput = "{currency:-9.2}";
            this.neNettoBeitragBAV_UKDZ.Name = "neNettoBeitragBAV_UKDZ";
            this.neNettoBeitragBAV_UKDZ.PromptChar = ' ';
            this.neNettoBeitragBAV_UKDZ.ReadOnly = true;
            this.neNettoBeitragBAV_UKDZ.Size = new System.Drawing.Size(82, 22);
            this.neNettoBeitragBAV_UKDZ.TabIndex = 101;
            this.neNettoBeitragBAV_UKDZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoBeitragBAV_UKDZ.TabStop = false;
            // 
            // btnInfoBAV_UKDZ
            // 
            this.btnInfoBAV_UKDZ.BackColor = System.Drawing.Color.Red;
            this.btnInfoBAV_UKDZ.ForeColor = System.Drawing.Color.Red;
            this.btnInfoBAV_UKDZ.Location = new System.Drawing.Point(616, 1);
            this.btnInfoBAV_UKDZ.Name = "btnInfoBAV_UKDZ";
            this.btnInfoBAV_UKDZ.Size = new System.Drawing.Size(22, 22);
            this.btnInfoBAV_UKDZ.TabIndex = 100;
            this.btnInfoBAV_UKDZ.TabStop = false;
            this.btnInfoBAV_UKDZ.Tag = "infoButton";
            this.btnInfoBAV_UKDZ.Click += new System.EventHandler(this.btnInfoBAV_UKDZ_Click);
            // 
            // btnBAVRechner_UKDZ
            // 
            this.btnBAVRechner_UKDZ.BackColor = System.Drawing.Color.Blue;
            this.btnBAVRechner_UKDZ.ForeColor = System.Drawing.Color.Blue;
            this.btnBAVRechner_UKDZ.Location = new System.Drawing.Point(198, 1);
            this.btnBAVRechner_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.btnBAVRechner_UKDZ.Name = "btnBAVRechner_UKDZ";
            this.btnBAVRechner_UKDZ.Size = new System.Drawing.Size(22, 22);
            this.btnBAVRechner_UKDZ.TabIndex = 6;
            this.btnBAVRechner_UKDZ.TabStop = false;
            this.btnBAVRechner_UKDZ.Tag = "calcButton";
            this.btnBAVRechner_UKDZ.Click += new System.EventHandler(this.btnBAVRechner_UKDZ_Click);
            // 
            // neBruttoRenteBAV_UKDZ
            // 
            appearance23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoRenteBAV_UKDZ.Appearance = appearance23;
            this.neBruttoRenteBAV_UKDZ.AutoSize = false;
            this.neBruttoRenteBAV_UKDZ.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoRenteBAV_UKDZ.Location = new System.Drawing.Point(431, 1);
            this.neBruttoRenteBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoRenteBAV_UKDZ.MaskInput = "{currency:-9.2}";
            this.neBruttoRenteBAV_UKDZ.Name = "neBruttoRenteBAV_UKDZ";
            this.neBruttoRenteBAV_UKDZ.PromptChar = ' ';
            this.neBruttoRenteBAV_UKDZ.ReadOnly = true;
            this.neBruttoRenteBAV_UKDZ.Size = new System.Drawing.Size(82, 22);
            this.neBruttoRenteBAV_UKDZ.TabIndex = 4;
            this.neBruttoRenteBAV_UKDZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoRenteBAV_UKDZ.TabStop = false;
            // 
            // neBruttoBeitragBAV_UKDZ
            // 
            appearance24.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance24.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoBeitragBAV_UKDZ.Appearance = appearance24;
            this.neBruttoBeitragBAV_UKDZ.AutoSize = false;
            this.neBruttoBeitragBAV_UKDZ.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoBeitragBAV_UKDZ.Location = new System.Drawing.Point(222, 1);
            this.neBruttoBeitragBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neBruttoBeitragBAV_UKDZ.MaskInput = "{currency:-9.2}";
            this.neBruttoBeitragBAV_UKDZ.Name = "neBruttoBeitragBAV_UKDZ";
            this.neBruttoBeitragBAV_UKDZ.PromptChar = ' ';
            this.neBruttoBeitragBAV_UKDZ.ReadOnly = true;
            this.neBruttoBeitragBAV_UKDZ.Size = new System.Drawing.Size(82, 22);
            this.neBruttoBeitragBAV_UKDZ.TabIndex = 3;
            this.neBruttoBeitragBAV_UKDZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoBeitragBAV_UKDZ.TabStop = false;
            // 
            // neRenditeBAV_UKDZ
            // 
            appearance25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance25.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance25.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAV_UKDZ.Appearance = appearance25;
            this.neRenditeBAV_UKDZ.AutoSize = false;
            this.neRenditeBAV_UKDZ.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neRenditeBAV_UKDZ.DataFilter = percentageDataFilter5;
            this.neRenditeBAV_UKDZ.Location = new System.Drawing.Point(129, 1);
            this.neRenditeBAV_UKDZ.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.neRenditeBAV_UKDZ.MaskInput = "-nnn.nn\\%";
            this.neRenditeBAV_UKDZ.MaxValue = 100;
            this.neRenditeBAV_UKDZ.Name = "neRenditeBAV_UKDZ";
            this.neRenditeBAV_UKDZ.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAV_UKDZ.PromptChar = ' ';
            this.neRenditeBAV_UKDZ.ReadOnly = true;
            this.neRenditeBAV_UKDZ.Size = new System.Drawing.Size(62, 22);
            this.neRenditeBAV_UKDZ.TabIndex = 2;
            this.neRenditeBAV_UKDZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAV_UKDZ.TabStop = false;
            // 
            // lblBAVVersorgungsweg_UKDZ
            // 
            this.lblBAVVersorgungsweg_UKDZ.Location = new System.Drawing.Point(3, 1);
            this.lblBAVVersorgungsweg_UKDZ.Name = "lblBAVVersorgungsweg_UKDZ";
            this.lblBAVVersorgungsweg_UKDZ.Size = new System.Drawing.Size(124, 22);
            this.lblBAVVersorgungsweg_UKDZ.TabIndex = 7;
            this.lblBAVVersorgungsweg_UKDZ.Text = "sonstige bAV";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 0;
            // 
            // ProduktvergleichSER
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.pnlTop);
            this.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            this.Name = "ProduktvergleichSER";
            this.Size = new System.Drawing.Size(764, 182);
            this.pnlTop.ClientArea.ResumeLayout(false);
            this.pnlTop.ResumeLayout(false);
            this.pnlBasisrente.ClientArea.ResumeLayout(false);
            this.pnlBasisrente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBasisrente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBasisrente)).EndInit();
            this.pnlBAV_DVPKPF.ClientArea.ResumeLayout(false);
            this.pnlBAV_DVPKPF.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBAV_DVPKPF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAV_DVPKPF)).EndInit();
            this.pnlRiesterRente.ClientArea.ResumeLayout(false);
            this.pnlRiesterRente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenditeRiester)).EndInit();
            this.pnlPrivateRente.ClientArea.ResumeLayout(false);
            this.pnlPrivateRente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRentePrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragPrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRentePrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragPrivateRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenditePrivateRente)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlBAV_UKDZ.ClientArea.ResumeLayout(false);
            this.pnlBAV_UKDZ.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoRenteBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoBeitragBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoRenteBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoBeitragBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRenditeBAV_UKDZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraPanel pnlTop;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel pnlBasisrente;
        protected Infragistics.Win.Misc.UltraPanel pnlBAV_DVPKPF;
        private Infragistics.Win.Misc.UltraPanel pnlRiesterRente;
        private Infragistics.Win.Misc.UltraPanel pnlPrivateRente;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        protected Common_UI.ButtonControls.InfoButton btnInfoBasisrente;
        protected Common_UI.ButtonControls.InfoButton btnInfoBAV_DVPKPF;
        protected Common_UI.ButtonControls.InfoButton btnInfoRiester;
        protected Common_UI.ButtonControls.InfoButton btnInfoPrivateRente;
        protected Common_UI.ButtonControls.DetailButton btnDetailBasisrente;
        protected Common_UI.ButtonControls.DetailButton btnDetailsBAV_DVPKPF;
        protected Common_UI.ButtonControls.DetailButton btnDetailsRiester;
        protected Common_UI.ButtonControls.DetailButton btnDetailsPrivateRente;
        protected Infragistics.Win.Misc.UltraLabel lblBruttoRente;
        protected Infragistics.Win.Misc.UltraLabel lblBruttoBeitragJetzt;
        protected Infragistics.Win.Misc.UltraLabel lblBasisrente;
        protected Common_UI.Components.Input.PercentageInput neRenditeBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRenteBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRenteBAV_DVPKPF;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragBAV_DVPKPF;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAV_DVPKPF;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRenteRiester;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragRiester;
        protected Common_UI.Components.Input.PercentageInput neNettoRenditeRiester;
        protected Infragistics.Win.Misc.UltraLabel lblRiester;
        protected Common_UI.ButtonControls.CalcButton btnBasisrenteRechner;
        protected Common_UI.ButtonControls.CalcButton btnBAVRechner_DVPKPF;
        protected Common_UI.ButtonControls.CalcButton btnRiesterRechner;
        protected Common_UI.ButtonControls.CalcButton btnPrivateRenteRechner;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRentePrivateRente;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragPrivateRente;
        protected Common_UI.Components.Input.PercentageInput neNettoRenditePrivateRente;
        protected Infragistics.Win.Misc.UltraLabel lblPrivateRente;
        protected Infragistics.Win.Misc.UltraLabel label7;
        protected Infragistics.Win.Misc.UltraLabel lblNettobeitragJetzt;
        protected Infragistics.Win.Misc.UltraLabel lblNettorente;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragBAV_DVPKPF;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragRiester;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragPrivateRente;
        protected Infragistics.Win.Misc.UltraLabel label9;
        protected Common_UI.Components.Input.CurrencyInput neNettoRenteBasisrente;
        protected Common_UI.Components.Input.CurrencyInput neNettoRenteBAV_DVPKPF;
        protected Common_UI.Components.Input.CurrencyInput neNettoRenteRiester;
        protected Common_UI.Components.Input.CurrencyInput neNettoRentePrivateRente;
        protected Common_UI.ButtonControls.CalcButton btnRenteErfassenBasisrente;
        protected Common_UI.ButtonControls.CalcButton btnRenteBAV_DVPKPF;
        protected Common_UI.ButtonControls.CalcButton btnRenteErfassenRiester;
        protected Common_UI.ButtonControls.CalcButton btnRenteErfassenPrivateRente;
        protected Infragistics.Win.Misc.UltraLabel lblProduktvergleich;
        protected Infragistics.Win.Misc.UltraLabel lblTariffinder;
        protected Common_UI.ButtonControls.TariffinderButton btnTariffinderBasisrente;
        protected Common_UI.ButtonControls.TariffinderButton btnTariffinderBAV_DVPKPF;
        protected Common_UI.ButtonControls.TariffinderButton btnTariffinderRiester;
        protected Common_UI.ButtonControls.TariffinderButton btnTariffinderPrivateRente;
        private System.Windows.Forms.ToolTip toolTipBasisrente;
        private System.Windows.Forms.ToolTip toolTipbAV_DVPKPF;
        private System.Windows.Forms.ToolTip toolTipRiester;
        private System.Windows.Forms.ToolTip toolTipPrivateRente;
        protected Infragistics.Win.Misc.UltraPanel pnlBAV_UKDZ;
        protected Common_UI.ButtonControls.CalcButton btnRenteBAV_UKDZ;
        protected Common_UI.ButtonControls.DetailButton btnDetailsBAV_UKDZ;
        protected Common_UI.Components.Input.CurrencyInput neNettoRenteBAV_UKDZ;
        protected Common_UI.ButtonControls.InfoButton btnInfoBAV_UKDZ;
        protected Common_UI.ButtonControls.CalcButton btnBAVRechner_UKDZ;
        protected Common_UI.Components.Input.CurrencyInput neBruttoRenteBAV_UKDZ;
        protected Common_UI.Components.Input.CurrencyInput neBruttoBeitragBAV_UKDZ;
        protected Common_UI.Components.Input.PercentageInput neRenditeBAV_UKDZ;
        protected Infragistics.Win.Misc.UltraLabel lblBAVVersorgungsweg_UKDZ;
        protected Infragistics.Win.Misc.UltraLabel lblBAVVersorgungsweg_DVPKPF;
        protected Common_UI.Components.Input.CurrencyInput neNettoBeitragBAV_UKDZ;
        private System.Windows.Forms.ToolTip toolTipbAV_UKDZ;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
