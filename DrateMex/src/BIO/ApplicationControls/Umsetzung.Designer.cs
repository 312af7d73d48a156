namespace DrateMex.BIO.ApplicationControls
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using DrateMex;
    using DrateMex.BIO.CustomControls;


    partial class Umsetzung
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
            this.calcButtonSKV = new Common_UI.ButtonControls.CalcButton();
            this.calcButtonGFV = new Common_UI.ButtonControls.CalcButton();
            this.btnBeitragsoptimierer = new Infragistics.Win.Misc.UltraButton();
            this.calcButtonBUS = new Common_UI.ButtonControls.CalcButton();
            this.calcButtonRLS = new Common_UI.ButtonControls.CalcButton();
            this.txtUnfall = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.btnRentenoptimierer = new Infragistics.Win.Misc.UltraButton();
            this.grpSKV = new Infragistics.Win.Misc.UltraGroupBox();
            this.vfSKV = new BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_SKV = new Infragistics.Win.Misc.UltraPanel();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.chkSKV = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neBeitrag_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neOffeneAbsicherung_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.grpPflege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlPflegestufeI = new Infragistics.Win.Misc.UltraPanel();
            this.label37 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlsub_PFI = new Infragistics.Win.Misc.UltraPanel();
            this.txtPFI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkPFI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label26 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitrag_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.vfPFI = new BIO.CustomControls.VorsorgeFarbe();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.grpBUS_GFV_EU = new Infragistics.Win.Misc.UltraGroupBox();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.detailArbeitskraft = new Common_UI.ButtonControls.CalcButton();
            this.label42 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlEU = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_EU = new Infragistics.Win.Misc.UltraPanel();
            this.txtEU = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkEU = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitrag_EU = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_EU = new Common_UI.Components.Input.CurrencyInput();
            this.vfEU = new BIO.CustomControls.VorsorgeFarbe();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.lblEU = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_EU = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGFV = new Infragistics.Win.Misc.UltraPanel();
            this.vfGFV = new BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_GFV = new Infragistics.Win.Misc.UltraPanel();
            this.label32 = new Infragistics.Win.Misc.UltraLabel();
            this.btnRentenoptimiererGFV = new Common_UI.ButtonControls.CalcButton();
            this.chkGFV = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label24 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitrag_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.lblGFV = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBUS = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_BUS = new Infragistics.Win.Misc.UltraPanel();
            this.label31 = new Infragistics.Win.Misc.UltraLabel();
            this.btnRentenoptimiererBUS = new Common_UI.ButtonControls.CalcButton();
            this.chkBUS = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitrag_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.vfBUS = new BIO.CustomControls.VorsorgeFarbe();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.lblBUS = new Infragistics.Win.Misc.UltraLabel();
            this.grpRLS = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_RLS = new Infragistics.Win.Misc.UltraPanel();
            this.label33 = new Infragistics.Win.Misc.UltraLabel();
            this.chkRLS = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neBeitrag_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.vfRLS = new BIO.CustomControls.VorsorgeFarbe();
            this.neOffeneAbsicherung_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.grpKrankentagegeld = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblKTG = new Infragistics.Win.Misc.UltraLabel();
            this.pnlsub_KTG = new Infragistics.Win.Misc.UltraPanel();
            this.txtKTG = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkKTG = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label29 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitrag_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.vfKTG = new BIO.CustomControls.VorsorgeFarbe();
            this.label38 = new Infragistics.Win.Misc.UltraLabel();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.grpUnfall = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_Unfall = new Infragistics.Win.Misc.UltraPanel();
            this.chkUnfall = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neBeitrag_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.vfUnfall = new BIO.CustomControls.VorsorgeFarbe();
            this.label39 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.label40 = new Infragistics.Win.Misc.UltraLabel();
            this.label41 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLegende = new Infragistics.Win.Misc.UltraButton();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.txtUnfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).BeginInit();
            this.grpSKV.SuspendLayout();
            this.pnlsub_SKV.ClientArea.SuspendLayout();
            this.pnlsub_SKV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkSKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).BeginInit();
            this.grpPflege.SuspendLayout();
            this.pnlPflegestufeI.ClientArea.SuspendLayout();
            this.pnlPflegestufeI.SuspendLayout();
            this.pnlsub_PFI.ClientArea.SuspendLayout();
            this.pnlsub_PFI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).BeginInit();
            this.grpBUS_GFV_EU.SuspendLayout();
            this.pnlEU.ClientArea.SuspendLayout();
            this.pnlEU.SuspendLayout();
            this.pnlsub_EU.ClientArea.SuspendLayout();
            this.pnlsub_EU.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_EU)).BeginInit();
            this.pnlGFV.ClientArea.SuspendLayout();
            this.pnlGFV.SuspendLayout();
            this.pnlsub_GFV.ClientArea.SuspendLayout();
            this.pnlsub_GFV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkGFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_GFV)).BeginInit();
            this.pnlBUS.ClientArea.SuspendLayout();
            this.pnlBUS.SuspendLayout();
            this.pnlsub_BUS.ClientArea.SuspendLayout();
            this.pnlsub_BUS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkBUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).BeginInit();
            this.grpRLS.SuspendLayout();
            this.pnlsub_RLS.ClientArea.SuspendLayout();
            this.pnlsub_RLS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).BeginInit();
            this.grpKrankentagegeld.SuspendLayout();
            this.pnlsub_KTG.ClientArea.SuspendLayout();
            this.pnlsub_KTG.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtKTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).BeginInit();
            this.grpUnfall.SuspendLayout();
            this.pnlsub_Unfall.ClientArea.SuspendLayout();
            this.pnlsub_Unfall.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_Unfall)).BeginInit();
            this.SuspendLayout();
            // 
            // calcButtonSKV
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonSKV.Appearance = appearance1;
            this.calcButtonSKV.Enabled = false;
            this.calcButtonSKV.Location = new System.Drawing.Point(168, 0);
            this.calcButtonSKV.Name = "calcButtonSKV";
            this.calcButtonSKV.Size = new System.Drawing.Size(22, 22);
            this.calcButtonSKV.TabIndex = 124;
            this.calcButtonSKV.TabStop = false;
            this.calcButtonSKV.Tag = "calcButton";
            this.calcButtonSKV.Click += new System.EventHandler(this.calcButtonSKV_Click);
            // 
            // calcButtonGFV
            // 
            appearance9.BackColor = System.Drawing.Color.Blue;
            appearance9.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonGFV.Appearance = appearance9;
            this.calcButtonGFV.Location = new System.Drawing.Point(168, 0);
            this.calcButtonGFV.Name = "calcButtonGFV";
            this.calcButtonGFV.Size = new System.Drawing.Size(22, 22);
            this.calcButtonGFV.TabIndex = 125;
            this.calcButtonGFV.TabStop = false;
            this.calcButtonGFV.Tag = "calcButton";
            this.calcButtonGFV.Click += new System.EventHandler(this.calcButtonGFV_Click);
            // 
            // btnBeitragsoptimierer
            // 
            appearance19.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance19.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance19.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance19.TextHAlignAsString = "Right";
            appearance19.TextVAlignAsString = "Middle";
            this.btnBeitragsoptimierer.Appearance = appearance19;
            this.btnBeitragsoptimierer.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnBeitragsoptimierer.Location = new System.Drawing.Point(266, 515);
            this.btnBeitragsoptimierer.Name = "btnBeitragsoptimierer";
            this.btnBeitragsoptimierer.Size = new System.Drawing.Size(153, 24);
            this.btnBeitragsoptimierer.TabIndex = 138;
            this.btnBeitragsoptimierer.Tag = "buttonDefault";
            this.btnBeitragsoptimierer.Text = "Beitrags-Optimierer";
            this.btnBeitragsoptimierer.Click += new System.EventHandler(this.btnBeitragsoptimierer_Click);
            // 
            // calcButtonBUS
            // 
            appearance20.BackColor = System.Drawing.Color.Blue;
            appearance20.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonBUS.Appearance = appearance20;
            this.calcButtonBUS.Enabled = false;
            this.calcButtonBUS.Location = new System.Drawing.Point(168, 0);
            this.calcButtonBUS.Name = "calcButtonBUS";
            this.calcButtonBUS.Size = new System.Drawing.Size(22, 22);
            this.calcButtonBUS.TabIndex = 125;
            this.calcButtonBUS.TabStop = false;
            this.calcButtonBUS.Tag = "calcButton";
            this.calcButtonBUS.Click += new System.EventHandler(this.calcButtonBUS_Click);
            // 
            // calcButtonRLS
            // 
            appearance21.BackColor = System.Drawing.Color.Blue;
            appearance21.ForeColor = System.Drawing.Color.Blue;
            this.calcButtonRLS.Appearance = appearance21;
            this.calcButtonRLS.Location = new System.Drawing.Point(168, 0);
            this.calcButtonRLS.Name = "calcButtonRLS";
            this.calcButtonRLS.Size = new System.Drawing.Size(22, 22);
            this.calcButtonRLS.TabIndex = 126;
            this.calcButtonRLS.TabStop = false;
            this.calcButtonRLS.Tag = "calcButton";
            this.calcButtonRLS.Click += new System.EventHandler(this.calcButtonRLS_Click);
            // 
            // txtUnfall
            // 
            this.txtUnfall.Location = new System.Drawing.Point(271, 0);
            this.txtUnfall.Margin = new System.Windows.Forms.Padding(0);
            this.txtUnfall.Name = "txtUnfall";
            this.txtUnfall.Size = new System.Drawing.Size(143, 21);
            this.txtUnfall.TabIndex = 4;
            this.txtUnfall.Validated += new System.EventHandler(this.txtUnfall_Validated);
            // 
            // btnRentenoptimierer
            // 
            appearance36.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance36.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance36.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearance36.TextHAlignAsString = "Right";
            appearance36.TextVAlignAsString = "Middle";
            this.btnRentenoptimierer.Appearance = appearance36;
            this.btnRentenoptimierer.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnRentenoptimierer.Location = new System.Drawing.Point(14, 515);
            this.btnRentenoptimierer.Name = "btnRentenoptimierer";
            this.btnRentenoptimierer.Size = new System.Drawing.Size(153, 24);
            this.btnRentenoptimierer.TabIndex = 139;
            this.btnRentenoptimierer.Tag = "buttonDefault";
            this.btnRentenoptimierer.Text = "Renten-Optimierer";
            this.btnRentenoptimierer.Click += new System.EventHandler(this.btnRentenoptimierer_Click);
            // 
            // grpSKV
            // 
            this.grpSKV.Controls.Add(this.vfSKV);
            this.grpSKV.Controls.Add(this.pnlsub_SKV);
            this.grpSKV.Controls.Add(this.neOffeneAbsicherung_SKV);
            this.grpSKV.Controls.Add(this.label6);
            this.grpSKV.Location = new System.Drawing.Point(6, 40);
            this.grpSKV.Name = "grpSKV";
            this.grpSKV.Size = new System.Drawing.Size(801, 37);
            this.grpSKV.TabIndex = 1;
            // 
            // vfSKV
            // 
            this.vfSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfSKV.Location = new System.Drawing.Point(772, 13);
            this.vfSKV.Name = "vfSKV";
            this.vfSKV.Size = new System.Drawing.Size(16, 16);
            this.vfSKV.TabIndex = 120;
            // 
            // pnlsub_SKV
            // 
            // 
            // pnlsub_SKV.ClientArea
            // 
            this.pnlsub_SKV.ClientArea.Controls.Add(this.label30);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.chkSKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neBeitrag_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.calcButtonSKV);
            this.pnlsub_SKV.Location = new System.Drawing.Point(341, 10);
            this.pnlsub_SKV.Name = "pnlsub_SKV";
            this.pnlsub_SKV.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_SKV.TabIndex = 127;
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(271, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(141, 22);
            this.label30.TabIndex = 137;
            this.label30.Text = "Nordhafen";
            // 
            // chkSKV
            // 
            this.chkSKV.Location = new System.Drawing.Point(0, 0);
            this.chkSKV.Name = "chkSKV";
            this.chkSKV.Size = new System.Drawing.Size(15, 22);
            this.chkSKV.TabIndex = 1;
            this.chkSKV.TabStop = false;
            this.chkSKV.CheckedChanged += new System.EventHandler(this.chkSKV_CheckedChanged);
            // 
            // neBeitrag_SKV
            // 
            appearance37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance37.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_SKV.Appearance = appearance37;
            this.neBeitrag_SKV.AutoSize = false;
            this.neBeitrag_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_SKV.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_SKV.Name = "neBeitrag_SKV";
            this.neBeitrag_SKV.PromptChar = ' ';
            this.neBeitrag_SKV.ReadOnly = true;
            this.neBeitrag_SKV.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_SKV.TabIndex = 3;
            this.neBeitrag_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_SKV.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_SKV
            // 
            appearance38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance38.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_SKV.Appearance = appearance38;
            this.neUmgesetzteVersicherungssumme_SKV.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_SKV.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_SKV.Name = "neUmgesetzteVersicherungssumme_SKV";
            this.neUmgesetzteVersicherungssumme_SKV.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_SKV.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_SKV.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_SKV.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_SKV.TabStop = false;
            this.neUmgesetzteVersicherungssumme_SKV.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_SKV_Validated);
            // 
            // neOffeneAbsicherung_SKV
            // 
            appearance39.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance39.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance39.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_SKV.Appearance = appearance39;
            this.neOffeneAbsicherung_SKV.AutoSize = false;
            this.neOffeneAbsicherung_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_SKV.Location = new System.Drawing.Point(175, 10);
            this.neOffeneAbsicherung_SKV.Name = "neOffeneAbsicherung_SKV";
            this.neOffeneAbsicherung_SKV.PromptChar = ' ';
            this.neOffeneAbsicherung_SKV.ReadOnly = true;
            this.neOffeneAbsicherung_SKV.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_SKV.TabIndex = 117;
            this.neOffeneAbsicherung_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_SKV.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 10);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(158, 22);
            this.label6.TabIndex = 116;
            this.label6.Tag = "labelBold";
            this.label6.Text = "Schwere Krankheiten";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(264, 489);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(184, 22);
            this.label1.TabIndex = 141;
            this.label1.Text = "Für alle Nordhafen Produkte:";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 489);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(181, 22);
            this.label2.TabIndex = 142;
            this.label2.Text = "Für die Arbeitskraftabsicherung:";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(756, 3);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(58, 41);
            this.label5.TabIndex = 147;
            this.label5.Tag = "labelBoldCenter";
            this.label5.Text = "Bedarf";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(398, 3);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(102, 41);
            this.label4.TabIndex = 146;
            this.label4.Tag = "labelBoldCenter";
            this.label4.Text = "umgesetzte Absicherung";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(319, 3);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(77, 41);
            this.label3.TabIndex = 145;
            this.label3.Tag = "labelBoldCenter";
            this.label3.Text = "neue Umsetzung";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(181, 3);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(120, 41);
            this.label7.TabIndex = 144;
            this.label7.Tag = "labelBoldCenter";
            this.label7.Text = "aktuell bestehende Absicherungslücke";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(3, 3);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(136, 41);
            this.label8.TabIndex = 143;
            this.label8.Tag = "labelBold";
            this.label8.Text = "Biometrisches Risiko ";
            // 
            // grpPflege
            // 
            this.grpPflege.Controls.Add(this.pnlPflegestufeI);
            this.grpPflege.Location = new System.Drawing.Point(6, 263);
            this.grpPflege.Name = "grpPflege";
            this.grpPflege.Size = new System.Drawing.Size(801, 37);
            this.grpPflege.TabIndex = 4;
            // 
            // pnlPflegestufeI
            // 
            // 
            // pnlPflegestufeI.ClientArea
            // 
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.label37);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.pnlsub_PFI);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.vfPFI);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.label19);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.neOffeneAbsicherung_PFI);
            this.pnlPflegestufeI.Location = new System.Drawing.Point(6, 12);
            this.pnlPflegestufeI.Name = "pnlPflegestufeI";
            this.pnlPflegestufeI.Size = new System.Drawing.Size(790, 22);
            this.pnlPflegestufeI.TabIndex = 0;
            // 
            // label37
            // 
            this.label37.Location = new System.Drawing.Point(0, 0);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(95, 22);
            this.label37.TabIndex = 126;
            this.label37.Tag = "labelBold";
            this.label37.Text = "Pflegefall";
            // 
            // pnlsub_PFI
            // 
            // 
            // pnlsub_PFI.ClientArea
            // 
            this.pnlsub_PFI.ClientArea.Controls.Add(this.txtPFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.chkPFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label26);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neBeitrag_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_PFI);
            this.pnlsub_PFI.Location = new System.Drawing.Point(335, 0);
            this.pnlsub_PFI.Name = "pnlsub_PFI";
            this.pnlsub_PFI.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_PFI.TabIndex = 125;
            // 
            // txtPFI
            // 
            this.txtPFI.Location = new System.Drawing.Point(271, 0);
            this.txtPFI.Margin = new System.Windows.Forms.Padding(0);
            this.txtPFI.Name = "txtPFI";
            this.txtPFI.Size = new System.Drawing.Size(143, 21);
            this.txtPFI.TabIndex = 4;
            this.txtPFI.Validated += new System.EventHandler(this.txtPFI_Validated);
            // 
            // chkPFI
            // 
            this.chkPFI.Location = new System.Drawing.Point(0, 0);
            this.chkPFI.Name = "chkPFI";
            this.chkPFI.Size = new System.Drawing.Size(15, 22);
            this.chkPFI.TabIndex = 1;
            this.chkPFI.TabStop = false;
            this.chkPFI.CheckedChanged += new System.EventHandler(this.chkPFI_CheckedChanged);
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(136, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(29, 22);
            this.label26.TabIndex = 133;
            this.label26.Text = "p.M.";
            // 
            // neBeitrag_PFI
            // 
            appearance40.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance40.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance40.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_PFI.Appearance = appearance40;
            this.neBeitrag_PFI.AutoSize = false;
            this.neBeitrag_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_PFI.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_PFI.Name = "neBeitrag_PFI";
            this.neBeitrag_PFI.PromptChar = ' ';
            this.neBeitrag_PFI.ReadOnly = true;
            this.neBeitrag_PFI.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_PFI.TabIndex = 3;
            this.neBeitrag_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_PFI.TabStop = false;
            this.neBeitrag_PFI.Validated += new System.EventHandler(this.neBeitrag_PFI_Validated);
            // 
            // neUmgesetzteVersicherungssumme_PFI
            // 
            appearance41.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance41.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance41.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_PFI.Appearance = appearance41;
            this.neUmgesetzteVersicherungssumme_PFI.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_PFI.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_PFI.Name = "neUmgesetzteVersicherungssumme_PFI";
            this.neUmgesetzteVersicherungssumme_PFI.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_PFI.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_PFI.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_PFI.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_PFI.TabStop = false;
            this.neUmgesetzteVersicherungssumme_PFI.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_PFI_Validated);
            // 
            // vfPFI
            // 
            this.vfPFI.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfPFI.Location = new System.Drawing.Point(766, 3);
            this.vfPFI.Name = "vfPFI";
            this.vfPFI.Size = new System.Drawing.Size(16, 16);
            this.vfPFI.TabIndex = 124;
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(295, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(36, 22);
            this.label19.TabIndex = 132;
            this.label19.Text = "p.M.";
            // 
            // neOffeneAbsicherung_PFI
            // 
            appearance42.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance42.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance42.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_PFI.Appearance = appearance42;
            this.neOffeneAbsicherung_PFI.AutoSize = false;
            this.neOffeneAbsicherung_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_PFI.Location = new System.Drawing.Point(169, 0);
            this.neOffeneAbsicherung_PFI.Name = "neOffeneAbsicherung_PFI";
            this.neOffeneAbsicherung_PFI.PromptChar = ' ';
            this.neOffeneAbsicherung_PFI.ReadOnly = true;
            this.neOffeneAbsicherung_PFI.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_PFI.TabIndex = 129;
            this.neOffeneAbsicherung_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_PFI.TabStop = false;
            // 
            // grpBUS_GFV_EU
            // 
            this.grpBUS_GFV_EU.Controls.Add(this.label16);
            this.grpBUS_GFV_EU.Controls.Add(this.detailArbeitskraft);
            this.grpBUS_GFV_EU.Controls.Add(this.label42);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlEU);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlGFV);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlBUS);
            this.grpBUS_GFV_EU.Location = new System.Drawing.Point(6, 118);
            this.grpBUS_GFV_EU.Name = "grpBUS_GFV_EU";
            this.grpBUS_GFV_EU.Size = new System.Drawing.Size(801, 143);
            this.grpBUS_GFV_EU.TabIndex = 3;
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(6, 10);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(239, 22);
            this.label16.TabIndex = 119;
            this.label16.Tag = "labelBold";
            this.label16.Text = "Verlust der Arbeitskraft";
            // 
            // detailArbeitskraft
            // 
            appearance45.BackColor = System.Drawing.Color.Blue;
            appearance45.ForeColor = System.Drawing.Color.Blue;
            this.detailArbeitskraft.Appearance = appearance45;
            this.detailArbeitskraft.Location = new System.Drawing.Point(612, 113);
            this.detailArbeitskraft.Name = "detailArbeitskraft";
            this.detailArbeitskraft.Size = new System.Drawing.Size(143, 22);
            this.detailArbeitskraft.TabIndex = 118;
            this.detailArbeitskraft.TabStop = false;
            this.detailArbeitskraft.Tag = "calcButtonBig";
            this.detailArbeitskraft.Text = "Übersicht";
            this.detailArbeitskraft.Click += new System.EventHandler(this.detailArbeitskraft_Click);
            // 
            // label42
            // 
            this.label42.Location = new System.Drawing.Point(6, 113);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(594, 22);
            this.label42.TabIndex = 117;
            this.label42.Text = "Übersicht zur gesamten Arbeitskraftabsicherung nach bestehender und neu umgesetzte" +
    "r Absicherung";
            // 
            // pnlEU
            // 
            // 
            // pnlEU.ClientArea
            // 
            this.pnlEU.ClientArea.Controls.Add(this.pnlsub_EU);
            this.pnlEU.ClientArea.Controls.Add(this.vfEU);
            this.pnlEU.ClientArea.Controls.Add(this.label12);
            this.pnlEU.ClientArea.Controls.Add(this.lblEU);
            this.pnlEU.ClientArea.Controls.Add(this.neOffeneAbsicherung_EU);
            this.pnlEU.Location = new System.Drawing.Point(6, 88);
            this.pnlEU.Name = "pnlEU";
            this.pnlEU.Size = new System.Drawing.Size(790, 22);
            this.pnlEU.TabIndex = 2;
            // 
            // pnlsub_EU
            // 
            // 
            // pnlsub_EU.ClientArea
            // 
            this.pnlsub_EU.ClientArea.Controls.Add(this.txtEU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.chkEU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label25);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neBeitrag_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_EU);
            this.pnlsub_EU.Location = new System.Drawing.Point(335, 0);
            this.pnlsub_EU.Name = "pnlsub_EU";
            this.pnlsub_EU.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_EU.TabIndex = 125;
            // 
            // txtEU
            // 
            this.txtEU.Location = new System.Drawing.Point(271, 0);
            this.txtEU.Margin = new System.Windows.Forms.Padding(0);
            this.txtEU.Name = "txtEU";
            this.txtEU.Size = new System.Drawing.Size(143, 21);
            this.txtEU.TabIndex = 4;
            this.txtEU.Validated += new System.EventHandler(this.txtEU_Validated);
            // 
            // chkEU
            // 
            this.chkEU.Location = new System.Drawing.Point(0, 0);
            this.chkEU.Name = "chkEU";
            this.chkEU.Size = new System.Drawing.Size(15, 22);
            this.chkEU.TabIndex = 1;
            this.chkEU.TabStop = false;
            this.chkEU.CheckedChanged += new System.EventHandler(this.chkEU_CheckedChanged);
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(136, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(29, 22);
            this.label25.TabIndex = 133;
            this.label25.Text = "p.M.";
            // 
            // neBeitrag_EU
            // 
            appearance46.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance46.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_EU.Appearance = appearance46;
            this.neBeitrag_EU.AutoSize = false;
            this.neBeitrag_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_EU.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_EU.Name = "neBeitrag_EU";
            this.neBeitrag_EU.PromptChar = ' ';
            this.neBeitrag_EU.ReadOnly = true;
            this.neBeitrag_EU.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_EU.TabIndex = 3;
            this.neBeitrag_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_EU.TabStop = false;
            this.neBeitrag_EU.Validated += new System.EventHandler(this.neBeitrag_EU_Validated);
            // 
            // neUmgesetzteVersicherungssumme_EU
            // 
            appearance47.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance47.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_EU.Appearance = appearance47;
            this.neUmgesetzteVersicherungssumme_EU.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_EU.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_EU.Name = "neUmgesetzteVersicherungssumme_EU";
            this.neUmgesetzteVersicherungssumme_EU.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_EU.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_EU.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_EU.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_EU.TabStop = false;
            this.neUmgesetzteVersicherungssumme_EU.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_EU_Validated);
            // 
            // vfEU
            // 
            this.vfEU.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfEU.Location = new System.Drawing.Point(766, 3);
            this.vfEU.Name = "vfEU";
            this.vfEU.Size = new System.Drawing.Size(16, 16);
            this.vfEU.TabIndex = 124;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(0, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(158, 22);
            this.label12.TabIndex = 120;
            this.label12.Text = "Erwerbsunfähigkeit";
            // 
            // lblEU
            // 
            this.lblEU.Location = new System.Drawing.Point(295, 0);
            this.lblEU.Name = "lblEU";
            this.lblEU.Size = new System.Drawing.Size(36, 22);
            this.lblEU.TabIndex = 132;
            this.lblEU.Text = "p.M.";
            // 
            // neOffeneAbsicherung_EU
            // 
            appearance48.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance48.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance48.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_EU.Appearance = appearance48;
            this.neOffeneAbsicherung_EU.AutoSize = false;
            this.neOffeneAbsicherung_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_EU.Location = new System.Drawing.Point(169, 0);
            this.neOffeneAbsicherung_EU.Name = "neOffeneAbsicherung_EU";
            this.neOffeneAbsicherung_EU.PromptChar = ' ';
            this.neOffeneAbsicherung_EU.ReadOnly = true;
            this.neOffeneAbsicherung_EU.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_EU.TabIndex = 129;
            this.neOffeneAbsicherung_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_EU.TabStop = false;
            // 
            // pnlGFV
            // 
            // 
            // pnlGFV.ClientArea
            // 
            this.pnlGFV.ClientArea.Controls.Add(this.vfGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pnlsub_GFV);
            this.pnlGFV.ClientArea.Controls.Add(this.label11);
            this.pnlGFV.ClientArea.Controls.Add(this.neOffeneAbsicherung_GFV);
            this.pnlGFV.ClientArea.Controls.Add(this.lblGFV);
            this.pnlGFV.Location = new System.Drawing.Point(6, 62);
            this.pnlGFV.Name = "pnlGFV";
            this.pnlGFV.Size = new System.Drawing.Size(790, 22);
            this.pnlGFV.TabIndex = 1;
            // 
            // vfGFV
            // 
            this.vfGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfGFV.Location = new System.Drawing.Point(766, 3);
            this.vfGFV.Name = "vfGFV";
            this.vfGFV.Size = new System.Drawing.Size(16, 16);
            this.vfGFV.TabIndex = 124;
            // 
            // pnlsub_GFV
            // 
            // 
            // pnlsub_GFV.ClientArea
            // 
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label32);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.btnRentenoptimiererGFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.chkGFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label24);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neBeitrag_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.calcButtonGFV);
            this.pnlsub_GFV.Location = new System.Drawing.Point(335, 0);
            this.pnlsub_GFV.Name = "pnlsub_GFV";
            this.pnlsub_GFV.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_GFV.TabIndex = 126;
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(271, 0);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(131, 22);
            this.label32.TabIndex = 138;
            this.label32.Text = "Nordhafen";
            // 
            // btnRentenoptimiererGFV
            // 
            appearance49.BackColor = System.Drawing.Color.Blue;
            appearance49.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenoptimiererGFV.Appearance = appearance49;
            this.btnRentenoptimiererGFV.Location = new System.Drawing.Point(20, 0);
            this.btnRentenoptimiererGFV.Name = "btnRentenoptimiererGFV";
            this.btnRentenoptimiererGFV.Size = new System.Drawing.Size(22, 22);
            this.btnRentenoptimiererGFV.TabIndex = 137;
            this.btnRentenoptimiererGFV.TabStop = false;
            this.btnRentenoptimiererGFV.Tag = "calcButton";
            this.btnRentenoptimiererGFV.Click += new System.EventHandler(this.btnRentenoptimierer_Click);
            // 
            // chkGFV
            // 
            this.chkGFV.Location = new System.Drawing.Point(0, 0);
            this.chkGFV.Name = "chkGFV";
            this.chkGFV.Size = new System.Drawing.Size(15, 22);
            this.chkGFV.TabIndex = 1;
            this.chkGFV.TabStop = false;
            this.chkGFV.CheckedChanged += new System.EventHandler(this.chkGFV_CheckedChanged);
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(136, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(29, 22);
            this.label24.TabIndex = 133;
            this.label24.Text = "p.M.";
            // 
            // neBeitrag_GFV
            // 
            appearance50.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance50.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance50.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_GFV.Appearance = appearance50;
            this.neBeitrag_GFV.AutoSize = false;
            this.neBeitrag_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_GFV.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_GFV.Name = "neBeitrag_GFV";
            this.neBeitrag_GFV.PromptChar = ' ';
            this.neBeitrag_GFV.ReadOnly = true;
            this.neBeitrag_GFV.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_GFV.TabIndex = 3;
            this.neBeitrag_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_GFV.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_GFV
            // 
            appearance51.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance51.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_GFV.Appearance = appearance51;
            this.neUmgesetzteVersicherungssumme_GFV.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_GFV.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_GFV.Name = "neUmgesetzteVersicherungssumme_GFV";
            this.neUmgesetzteVersicherungssumme_GFV.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_GFV.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_GFV.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_GFV.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_GFV.TabStop = false;
            this.neUmgesetzteVersicherungssumme_GFV.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_GFV_Validated);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(158, 22);
            this.label11.TabIndex = 120;
            this.label11.Text = "Verlust Grundfähigkeiten";
            // 
            // neOffeneAbsicherung_GFV
            // 
            appearance52.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance52.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_GFV.Appearance = appearance52;
            this.neOffeneAbsicherung_GFV.AutoSize = false;
            this.neOffeneAbsicherung_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_GFV.Location = new System.Drawing.Point(169, 0);
            this.neOffeneAbsicherung_GFV.Name = "neOffeneAbsicherung_GFV";
            this.neOffeneAbsicherung_GFV.PromptChar = ' ';
            this.neOffeneAbsicherung_GFV.ReadOnly = true;
            this.neOffeneAbsicherung_GFV.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_GFV.TabIndex = 129;
            this.neOffeneAbsicherung_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_GFV.TabStop = false;
            // 
            // lblGFV
            // 
            this.lblGFV.Location = new System.Drawing.Point(295, 0);
            this.lblGFV.Name = "lblGFV";
            this.lblGFV.Size = new System.Drawing.Size(36, 22);
            this.lblGFV.TabIndex = 132;
            this.lblGFV.Text = "p.M.";
            // 
            // pnlBUS
            // 
            // 
            // pnlBUS.ClientArea
            // 
            this.pnlBUS.ClientArea.Controls.Add(this.pnlsub_BUS);
            this.pnlBUS.ClientArea.Controls.Add(this.vfBUS);
            this.pnlBUS.ClientArea.Controls.Add(this.label10);
            this.pnlBUS.ClientArea.Controls.Add(this.neOffeneAbsicherung_BUS);
            this.pnlBUS.ClientArea.Controls.Add(this.lblBUS);
            this.pnlBUS.Location = new System.Drawing.Point(6, 36);
            this.pnlBUS.Name = "pnlBUS";
            this.pnlBUS.Size = new System.Drawing.Size(790, 22);
            this.pnlBUS.TabIndex = 0;
            // 
            // pnlsub_BUS
            // 
            // 
            // pnlsub_BUS.ClientArea
            // 
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label31);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.btnRentenoptimiererBUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.chkBUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label23);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neBeitrag_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.calcButtonBUS);
            this.pnlsub_BUS.Location = new System.Drawing.Point(335, 0);
            this.pnlsub_BUS.Name = "pnlsub_BUS";
            this.pnlsub_BUS.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_BUS.TabIndex = 127;
            // 
            // label31
            // 
            this.label31.Location = new System.Drawing.Point(271, 0);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(131, 22);
            this.label31.TabIndex = 139;
            this.label31.Text = "Nordhafen";
            // 
            // btnRentenoptimiererBUS
            // 
            appearance53.BackColor = System.Drawing.Color.Blue;
            appearance53.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenoptimiererBUS.Appearance = appearance53;
            this.btnRentenoptimiererBUS.Location = new System.Drawing.Point(20, 0);
            this.btnRentenoptimiererBUS.Name = "btnRentenoptimiererBUS";
            this.btnRentenoptimiererBUS.Size = new System.Drawing.Size(22, 22);
            this.btnRentenoptimiererBUS.TabIndex = 138;
            this.btnRentenoptimiererBUS.TabStop = false;
            this.btnRentenoptimiererBUS.Tag = "calcButton";
            this.btnRentenoptimiererBUS.Click += new System.EventHandler(this.btnRentenoptimierer_Click);
            // 
            // chkBUS
            // 
            this.chkBUS.Location = new System.Drawing.Point(0, 0);
            this.chkBUS.Name = "chkBUS";
            this.chkBUS.Size = new System.Drawing.Size(15, 22);
            this.chkBUS.TabIndex = 1;
            this.chkBUS.TabStop = false;
            this.chkBUS.CheckedChanged += new System.EventHandler(this.chkBUS_CheckedChanged);
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(136, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(29, 22);
            this.label23.TabIndex = 132;
            this.label23.Text = "p.M.";
            // 
            // neBeitrag_BUS
            // 
            appearance54.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance54.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance54.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_BUS.Appearance = appearance54;
            this.neBeitrag_BUS.AutoSize = false;
            this.neBeitrag_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_BUS.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_BUS.Name = "neBeitrag_BUS";
            this.neBeitrag_BUS.PromptChar = ' ';
            this.neBeitrag_BUS.ReadOnly = true;
            this.neBeitrag_BUS.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_BUS.TabIndex = 3;
            this.neBeitrag_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_BUS.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_BUS
            // 
            appearance55.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance55.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance55.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_BUS.Appearance = appearance55;
            this.neUmgesetzteVersicherungssumme_BUS.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_BUS.FormatString = "C2";
            this.neUmgesetzteVersicherungssumme_BUS.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_BUS.MaskInput = "{currency:9.0}";
            this.neUmgesetzteVersicherungssumme_BUS.Name = "neUmgesetzteVersicherungssumme_BUS";
            this.neUmgesetzteVersicherungssumme_BUS.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_BUS.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_BUS.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_BUS.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_BUS.TabStop = false;
            this.neUmgesetzteVersicherungssumme_BUS.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_BUS_Validated);
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(766, 3);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 124;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(158, 22);
            this.label10.TabIndex = 120;
            this.label10.Text = "Berufsunfähigkeit";
            // 
            // neOffeneAbsicherung_BUS
            // 
            appearance56.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance56.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_BUS.Appearance = appearance56;
            this.neOffeneAbsicherung_BUS.AutoSize = false;
            this.neOffeneAbsicherung_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_BUS.Location = new System.Drawing.Point(169, 0);
            this.neOffeneAbsicherung_BUS.Name = "neOffeneAbsicherung_BUS";
            this.neOffeneAbsicherung_BUS.PromptChar = ' ';
            this.neOffeneAbsicherung_BUS.ReadOnly = true;
            this.neOffeneAbsicherung_BUS.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_BUS.TabIndex = 128;
            this.neOffeneAbsicherung_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_BUS.TabStop = false;
            // 
            // lblBUS
            // 
            this.lblBUS.Location = new System.Drawing.Point(295, 0);
            this.lblBUS.Name = "lblBUS";
            this.lblBUS.Size = new System.Drawing.Size(36, 22);
            this.lblBUS.TabIndex = 131;
            this.lblBUS.Text = "p.M.";
            // 
            // grpRLS
            // 
            this.grpRLS.Controls.Add(this.pnlsub_RLS);
            this.grpRLS.Controls.Add(this.vfRLS);
            this.grpRLS.Controls.Add(this.neOffeneAbsicherung_RLS);
            this.grpRLS.Controls.Add(this.label9);
            this.grpRLS.Location = new System.Drawing.Point(6, 341);
            this.grpRLS.Name = "grpRLS";
            this.grpRLS.Size = new System.Drawing.Size(801, 37);
            this.grpRLS.TabIndex = 6;
            // 
            // pnlsub_RLS
            // 
            // 
            // pnlsub_RLS.ClientArea
            // 
            this.pnlsub_RLS.ClientArea.Controls.Add(this.label33);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.chkRLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neBeitrag_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.calcButtonRLS);
            this.pnlsub_RLS.Location = new System.Drawing.Point(341, 10);
            this.pnlsub_RLS.Name = "pnlsub_RLS";
            this.pnlsub_RLS.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_RLS.TabIndex = 126;
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(271, 0);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(141, 22);
            this.label33.TabIndex = 138;
            this.label33.Text = "Nordhafen";
            // 
            // chkRLS
            // 
            this.chkRLS.Location = new System.Drawing.Point(0, 0);
            this.chkRLS.Name = "chkRLS";
            this.chkRLS.Size = new System.Drawing.Size(15, 22);
            this.chkRLS.TabIndex = 1;
            this.chkRLS.TabStop = false;
            this.chkRLS.CheckedChanged += new System.EventHandler(this.chkRLS_CheckedChanged);
            // 
            // neBeitrag_RLS
            // 
            appearance57.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance57.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance57.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_RLS.Appearance = appearance57;
            this.neBeitrag_RLS.AutoSize = false;
            this.neBeitrag_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_RLS.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_RLS.Name = "neBeitrag_RLS";
            this.neBeitrag_RLS.PromptChar = ' ';
            this.neBeitrag_RLS.ReadOnly = true;
            this.neBeitrag_RLS.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_RLS.TabIndex = 3;
            this.neBeitrag_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_RLS.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_RLS
            // 
            appearance58.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance58.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance58.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_RLS.Appearance = appearance58;
            this.neUmgesetzteVersicherungssumme_RLS.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_RLS.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_RLS.MaskInput = "";
            this.neUmgesetzteVersicherungssumme_RLS.Name = "neUmgesetzteVersicherungssumme_RLS";
            this.neUmgesetzteVersicherungssumme_RLS.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_RLS.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_RLS.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_RLS.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_RLS.TabStop = false;
            this.neUmgesetzteVersicherungssumme_RLS.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_RLS_Validated);
            // 
            // vfRLS
            // 
            this.vfRLS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfRLS.Location = new System.Drawing.Point(772, 13);
            this.vfRLS.Name = "vfRLS";
            this.vfRLS.Size = new System.Drawing.Size(16, 16);
            this.vfRLS.TabIndex = 123;
            // 
            // neOffeneAbsicherung_RLS
            // 
            appearance59.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance59.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_RLS.Appearance = appearance59;
            this.neOffeneAbsicherung_RLS.AutoSize = false;
            this.neOffeneAbsicherung_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_RLS.Location = new System.Drawing.Point(175, 10);
            this.neOffeneAbsicherung_RLS.Name = "neOffeneAbsicherung_RLS";
            this.neOffeneAbsicherung_RLS.PromptChar = ' ';
            this.neOffeneAbsicherung_RLS.ReadOnly = true;
            this.neOffeneAbsicherung_RLS.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_RLS.TabIndex = 120;
            this.neOffeneAbsicherung_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_RLS.TabStop = false;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(6, 10);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(158, 22);
            this.label9.TabIndex = 116;
            this.label9.Tag = "labelBold";
            this.label9.Text = "Todesfall";
            // 
            // grpKrankentagegeld
            // 
            this.grpKrankentagegeld.Controls.Add(this.lblKTG);
            this.grpKrankentagegeld.Controls.Add(this.pnlsub_KTG);
            this.grpKrankentagegeld.Controls.Add(this.vfKTG);
            this.grpKrankentagegeld.Controls.Add(this.label38);
            this.grpKrankentagegeld.Controls.Add(this.label22);
            this.grpKrankentagegeld.Controls.Add(this.neOffeneAbsicherung_KTG);
            this.grpKrankentagegeld.Location = new System.Drawing.Point(6, 302);
            this.grpKrankentagegeld.Name = "grpKrankentagegeld";
            this.grpKrankentagegeld.Size = new System.Drawing.Size(801, 37);
            this.grpKrankentagegeld.TabIndex = 5;
            // 
            // lblKTG
            // 
            this.lblKTG.Location = new System.Drawing.Point(301, 10);
            this.lblKTG.Name = "lblKTG";
            this.lblKTG.Size = new System.Drawing.Size(36, 22);
            this.lblKTG.TabIndex = 133;
            this.lblKTG.Text = "p.M.";
            // 
            // pnlsub_KTG
            // 
            // 
            // pnlsub_KTG.ClientArea
            // 
            this.pnlsub_KTG.ClientArea.Controls.Add(this.txtKTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.chkKTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label29);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neBeitrag_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_KTG);
            this.pnlsub_KTG.Location = new System.Drawing.Point(341, 10);
            this.pnlsub_KTG.Name = "pnlsub_KTG";
            this.pnlsub_KTG.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_KTG.TabIndex = 127;
            // 
            // txtKTG
            // 
            this.txtKTG.Location = new System.Drawing.Point(271, 0);
            this.txtKTG.Margin = new System.Windows.Forms.Padding(0);
            this.txtKTG.Name = "txtKTG";
            this.txtKTG.Size = new System.Drawing.Size(143, 21);
            this.txtKTG.TabIndex = 4;
            this.txtKTG.Validated += new System.EventHandler(this.txtKTG_Validated);
            // 
            // chkKTG
            // 
            this.chkKTG.Location = new System.Drawing.Point(0, 0);
            this.chkKTG.Name = "chkKTG";
            this.chkKTG.Size = new System.Drawing.Size(15, 22);
            this.chkKTG.TabIndex = 1;
            this.chkKTG.TabStop = false;
            this.chkKTG.CheckedChanged += new System.EventHandler(this.chkKTG_CheckedChanged);
            // 
            // label29
            // 
            this.label29.Location = new System.Drawing.Point(136, 0);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(29, 22);
            this.label29.TabIndex = 133;
            this.label29.Text = "p.M.";
            // 
            // neBeitrag_KTG
            // 
            appearance81.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance81.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance81.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_KTG.Appearance = appearance81;
            this.neBeitrag_KTG.AutoSize = false;
            this.neBeitrag_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_KTG.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_KTG.Name = "neBeitrag_KTG";
            this.neBeitrag_KTG.PromptChar = ' ';
            this.neBeitrag_KTG.ReadOnly = true;
            this.neBeitrag_KTG.Size = new System.Drawing.Size(76, 21);
            this.neBeitrag_KTG.TabIndex = 3;
            this.neBeitrag_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_KTG.TabStop = false;
            this.neBeitrag_KTG.Validated += new System.EventHandler(this.neBeitrag_KTG_Validated);
            // 
            // neUmgesetzteVersicherungssumme_KTG
            // 
            appearance82.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance82.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance82.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_KTG.Appearance = appearance82;
            this.neUmgesetzteVersicherungssumme_KTG.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_KTG.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_KTG.Name = "neUmgesetzteVersicherungssumme_KTG";
            this.neUmgesetzteVersicherungssumme_KTG.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_KTG.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_KTG.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_KTG.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_KTG.TabStop = false;
            this.neUmgesetzteVersicherungssumme_KTG.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_KTG_Validated);
            // 
            // vfKTG
            // 
            this.vfKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfKTG.Location = new System.Drawing.Point(772, 13);
            this.vfKTG.Name = "vfKTG";
            this.vfKTG.Size = new System.Drawing.Size(16, 16);
            this.vfKTG.TabIndex = 123;
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(6, 10);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(158, 22);
            this.label38.TabIndex = 116;
            this.label38.Tag = "labelBold";
            this.label38.Text = "Krankentagegeld";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(133, 8);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(36, 22);
            this.label22.TabIndex = 132;
            this.label22.Text = "p.M.";
            // 
            // neOffeneAbsicherung_KTG
            // 
            appearance83.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance83.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance83.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_KTG.Appearance = appearance83;
            this.neOffeneAbsicherung_KTG.AutoSize = false;
            this.neOffeneAbsicherung_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_KTG.Location = new System.Drawing.Point(175, 10);
            this.neOffeneAbsicherung_KTG.Name = "neOffeneAbsicherung_KTG";
            this.neOffeneAbsicherung_KTG.PromptChar = ' ';
            this.neOffeneAbsicherung_KTG.ReadOnly = true;
            this.neOffeneAbsicherung_KTG.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_KTG.TabIndex = 129;
            this.neOffeneAbsicherung_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_KTG.TabStop = false;
            // 
            // grpUnfall
            // 
            this.grpUnfall.Controls.Add(this.pnlsub_Unfall);
            this.grpUnfall.Controls.Add(this.vfUnfall);
            this.grpUnfall.Controls.Add(this.label39);
            this.grpUnfall.Controls.Add(this.neOffeneAbsicherung_Unfall);
            this.grpUnfall.Location = new System.Drawing.Point(6, 79);
            this.grpUnfall.Name = "grpUnfall";
            this.grpUnfall.Size = new System.Drawing.Size(801, 37);
            this.grpUnfall.TabIndex = 2;
            // 
            // pnlsub_Unfall
            // 
            // 
            // pnlsub_Unfall.ClientArea
            // 
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.chkUnfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neBeitrag_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.txtUnfall);
            this.pnlsub_Unfall.Location = new System.Drawing.Point(341, 10);
            this.pnlsub_Unfall.Name = "pnlsub_Unfall";
            this.pnlsub_Unfall.Size = new System.Drawing.Size(418, 22);
            this.pnlsub_Unfall.TabIndex = 127;
            // 
            // chkUnfall
            // 
            this.chkUnfall.Location = new System.Drawing.Point(0, 0);
            this.chkUnfall.Name = "chkUnfall";
            this.chkUnfall.Size = new System.Drawing.Size(15, 22);
            this.chkUnfall.TabIndex = 1;
            this.chkUnfall.TabStop = false;
            this.chkUnfall.CheckedChanged += new System.EventHandler(this.chkUnfall_CheckedChanged);
            // 
            // neBeitrag_Unfall
            // 
            appearance84.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance84.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance84.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag_Unfall.Appearance = appearance84;
            this.neBeitrag_Unfall.AutoSize = false;
            this.neBeitrag_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBeitrag_Unfall.Location = new System.Drawing.Point(191, 0);
            this.neBeitrag_Unfall.Name = "neBeitrag_Unfall";
            this.neBeitrag_Unfall.PromptChar = ' ';
            this.neBeitrag_Unfall.ReadOnly = true;
            this.neBeitrag_Unfall.Size = new System.Drawing.Size(76, 22);
            this.neBeitrag_Unfall.TabIndex = 3;
            this.neBeitrag_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neBeitrag_Unfall.TabStop = false;
            this.neBeitrag_Unfall.Validated += new System.EventHandler(this.neBeitrag_Unfall_Validated);
            // 
            // neUmgesetzteVersicherungssumme_Unfall
            // 
            appearance85.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance85.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance85.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neUmgesetzteVersicherungssumme_Unfall.Appearance = appearance85;
            this.neUmgesetzteVersicherungssumme_Unfall.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_Unfall.Location = new System.Drawing.Point(45, 0);
            this.neUmgesetzteVersicherungssumme_Unfall.Name = "neUmgesetzteVersicherungssumme_Unfall";
            this.neUmgesetzteVersicherungssumme_Unfall.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_Unfall.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_Unfall.Size = new System.Drawing.Size(90, 22);
            this.neUmgesetzteVersicherungssumme_Unfall.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neUmgesetzteVersicherungssumme_Unfall.TabStop = false;
            this.neUmgesetzteVersicherungssumme_Unfall.Validated += new System.EventHandler(this.neUmgesetzteVersicherungssumme_Unfall_Validated);
            // 
            // vfUnfall
            // 
            this.vfUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfUnfall.Location = new System.Drawing.Point(772, 13);
            this.vfUnfall.Name = "vfUnfall";
            this.vfUnfall.Size = new System.Drawing.Size(16, 16);
            this.vfUnfall.TabIndex = 123;
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(6, 10);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(158, 22);
            this.label39.TabIndex = 116;
            this.label39.Tag = "labelBold";
            this.label39.Text = "Unfall";
            // 
            // neOffeneAbsicherung_Unfall
            // 
            appearance86.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance86.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance86.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neOffeneAbsicherung_Unfall.Appearance = appearance86;
            this.neOffeneAbsicherung_Unfall.AutoSize = false;
            this.neOffeneAbsicherung_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neOffeneAbsicherung_Unfall.Location = new System.Drawing.Point(175, 10);
            this.neOffeneAbsicherung_Unfall.Name = "neOffeneAbsicherung_Unfall";
            this.neOffeneAbsicherung_Unfall.PromptChar = ' ';
            this.neOffeneAbsicherung_Unfall.ReadOnly = true;
            this.neOffeneAbsicherung_Unfall.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung_Unfall.TabIndex = 123;
            this.neOffeneAbsicherung_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neOffeneAbsicherung_Unfall.TabStop = false;
            // 
            // label40
            // 
            this.label40.Appearance.TextTrimming = TextTrimming.EllipsisCharacter;
            this.label40.Location = new System.Drawing.Point(538, 3);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(76, 41);
            this.label40.TabIndex = 153;
            this.label40.Tag = "labelBoldCenter";
            this.label40.Text = "monatl. Beitrag";
            // 
            // label41
            // 
            this.label41.Location = new System.Drawing.Point(615, 3);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(143, 41);
            this.label41.TabIndex = 154;
            this.label41.Tag = "labelBoldCenter";
            this.label41.Text = "Versicherer";
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(12, 463);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(415, 22);
            this.label17.TabIndex = 155;
            this.label17.Tag = "labelBold";
            this.label17.Text = "Hilfreiche Tools zur optimalen Bedarfsdeckung:";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(552, 489);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(254, 22);
            this.label18.TabIndex = 157;
            this.label18.Tag = "labelMiddleRight";
            this.label18.Text = "Erläuterung zum Absicherungsbedarf:";
            // 
            // btnLegende
            // 
            appearance87.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLegende.Appearance = appearance87;
            this.btnLegende.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLegende.Location = new System.Drawing.Point(715, 515);
            this.btnLegende.Name = "btnLegende";
            this.btnLegende.Size = new System.Drawing.Size(91, 24);
            this.btnLegende.TabIndex = 156;
            this.btnLegende.Tag = "buttonDefault";
            this.btnLegende.Text = "Legende";
            this.btnLegende.Click += new System.EventHandler(this.btnLegende_Click);
            // 
            // Umsetzung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpSKV);
            this.Controls.Add(this.label18);
            this.Controls.Add(this.btnLegende);
            this.Controls.Add(this.label17);
            this.Controls.Add(this.label41);
            this.Controls.Add(this.label40);
            this.Controls.Add(this.grpPflege);
            this.Controls.Add(this.grpBUS_GFV_EU);
            this.Controls.Add(this.grpRLS);
            this.Controls.Add(this.grpKrankentagegeld);
            this.Controls.Add(this.grpUnfall);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.btnRentenoptimierer);
            this.Controls.Add(this.btnBeitragsoptimierer);
            this.Name = "Umsetzung";
            this.Size = new System.Drawing.Size(820, 573);
            ((System.ComponentModel.ISupportInitialize)(this.txtUnfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).EndInit();
            this.grpSKV.ResumeLayout(false);
            this.pnlsub_SKV.ClientArea.ResumeLayout(false);
            this.pnlsub_SKV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkSKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).EndInit();
            this.grpPflege.ResumeLayout(false);
            this.pnlPflegestufeI.ClientArea.ResumeLayout(false);
            this.pnlPflegestufeI.ResumeLayout(false);
            this.pnlsub_PFI.ClientArea.ResumeLayout(false);
            this.pnlsub_PFI.ClientArea.PerformLayout();
            this.pnlsub_PFI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtPFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkPFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).EndInit();
            this.grpBUS_GFV_EU.ResumeLayout(false);
            this.pnlEU.ClientArea.ResumeLayout(false);
            this.pnlEU.ResumeLayout(false);
            this.pnlsub_EU.ClientArea.ResumeLayout(false);
            this.pnlsub_EU.ClientArea.PerformLayout();
            this.pnlsub_EU.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_EU)).EndInit();
            this.pnlGFV.ClientArea.ResumeLayout(false);
            this.pnlGFV.ResumeLayout(false);
            this.pnlsub_GFV.ClientArea.ResumeLayout(false);
            this.pnlsub_GFV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkGFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_GFV)).EndInit();
            this.pnlBUS.ClientArea.ResumeLayout(false);
            this.pnlBUS.ResumeLayout(false);
            this.pnlsub_BUS.ClientArea.ResumeLayout(false);
            this.pnlsub_BUS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkBUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).EndInit();
            this.grpRLS.ResumeLayout(false);
            this.pnlsub_RLS.ClientArea.ResumeLayout(false);
            this.pnlsub_RLS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).EndInit();
            this.grpKrankentagegeld.ResumeLayout(false);
            this.pnlsub_KTG.ClientArea.ResumeLayout(false);
            this.pnlsub_KTG.ClientArea.PerformLayout();
            this.pnlsub_KTG.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtKTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).EndInit();
            this.grpUnfall.ResumeLayout(false);
            this.pnlsub_Unfall.ClientArea.ResumeLayout(false);
            this.pnlsub_Unfall.ClientArea.PerformLayout();
            this.pnlsub_Unfall.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkUnfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung_Unfall)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
