namespace DrateMex.CustomControls.INVEST
{
    partial class ctrlAPMInvestment
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DrateMex.CustomControls.INVEST.ctrlAPMInvestment));
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.infoAPM = new Common_UI.ButtonControls.InfoButton();
            this.lblAPM = new Infragistics.Win.Misc.UltraLabel();
            this.pcbAPM = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.infoFENTATIA = new Common_UI.ButtonControls.InfoButton();
            this.pcbFENTATIA = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lblFENTATIA = new Infragistics.Win.Misc.UltraLabel();
            this.grpInvestmentloesung = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlFENTATIA = new Infragistics.Win.Misc.UltraPanel();
            this.btnGarantieschieber = new Infragistics.Win.Misc.UltraButton();
            this.lblFENTATIAWarning = new Infragistics.Win.Misc.UltraLabel();
            this.lblFENTATIAHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.lblFENTATIAWahl = new Infragistics.Win.Misc.UltraLabel();
            this.neFENTATIAAnteil = new Common_UI.Components.Input.PercentageInput();
            this.rdbFENTATIAFondsJa = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFENTATIAAnteil = new Infragistics.Win.Misc.UltraLabel();
            this.naAPMAnteil = new Common_UI.Components.Input.PercentageInput();
            this.rdbFENTATIAFondsNein = new System.Windows.Forms.RadioButton();
            this.lblInvestmentloesung = new Infragistics.Win.Misc.UltraLabel();
            this.grpZusatzinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ctrlAnlegertypBestimmen1 = new DrateMex.CustomControls.INVEST.ctrlAnlegertypBestimmen();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpInvestmentloesung)).BeginInit();
            this.grpInvestmentloesung.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlFENTATIA.ClientArea.SuspendLayout();
            this.pnlFENTATIA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAPMAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpZusatzinformationen)).BeginInit();
            this.grpZusatzinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.infoAPM);
            this.ultraTabPageControl1.Controls.Add(this.lblAPM);
            this.ultraTabPageControl1.Controls.Add(this.pcbAPM);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(772, 270);
            // 
            // infoAPM
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoAPM.Appearance = appearance1;
            this.infoAPM.BackColorInternal = System.Drawing.Color.Red;
            this.infoAPM.ForeColor = System.Drawing.Color.Red;
            this.infoAPM.Location = new System.Drawing.Point(6, 220);
            this.infoAPM.Name = "infoAPM";
            this.infoAPM.Size = new System.Drawing.Size(78, 25);
            this.infoAPM.TabIndex = 20;
            this.infoAPM.TabStop = false;
            this.infoAPM.Tag = "infoButtonBig";
            this.infoAPM.Text = "Info";
            this.infoAPM.Click += new System.EventHandler(this.infoAPM_Click);
            // 
            // lblAPM
            // 
            this.lblAPM.Location = new System.Drawing.Point(3, 3);
            this.lblAPM.Name = "lblAPM";
            this.lblAPM.Size = new System.Drawing.Size(249, 214);
            this.lblAPM.TabIndex = 19;
            this.lblAPM.Text = resources.GetString("lblAPM.Text");
            // 
            // pcbAPM
            // 
            this.pcbAPM.BackColor = System.Drawing.Color.Transparent;
            this.pcbAPM.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbAPM.Location = new System.Drawing.Point(258, 3);
            this.pcbAPM.Name = "pcbAPM";
            this.pcbAPM.Size = new System.Drawing.Size(510, 258);
            this.pcbAPM.TabIndex = 25;
            this.pcbAPM.Tag = "ignore";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.infoFENTATIA);
            this.ultraTabPageControl2.Controls.Add(this.pcbFENTATIA);
            this.ultraTabPageControl2.Controls.Add(this.lblFENTATIA);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(772, 270);
            // 
            // infoFENTATIA
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoFENTATIA.Appearance = appearance2;
            this.infoFENTATIA.BackColorInternal = System.Drawing.Color.Red;
            this.infoFENTATIA.ForeColor = System.Drawing.Color.Red;
            this.infoFENTATIA.Location = new System.Drawing.Point(3, 68);
            this.infoFENTATIA.Name = "infoFENTATIA";
            this.infoFENTATIA.Size = new System.Drawing.Size(78, 25);
            this.infoFENTATIA.TabIndex = 28;
            this.infoFENTATIA.TabStop = false;
            this.infoFENTATIA.Tag = "infoButtonBig";
            this.infoFENTATIA.Text = "Info";
            this.infoFENTATIA.Click += new System.EventHandler(this.infoFENTATIA_Click);
            // 
            // pcbFENTATIA
            // 
            this.pcbFENTATIA.BackColor = System.Drawing.Color.Transparent;
            this.pcbFENTATIA.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbFENTATIA.Location = new System.Drawing.Point(5, 105);
            this.pcbFENTATIA.Name = "pcbFENTATIA";
            this.pcbFENTATIA.Size = new System.Drawing.Size(763, 163);
            this.pcbFENTATIA.TabIndex = 26;
            this.pcbFENTATIA.Tag = "ignore";
            // 
            // lblFENTATIA
            // 
            this.lblFENTATIA.Location = new System.Drawing.Point(3, 3);
            this.lblFENTATIA.Name = "lblFENTATIA";
            this.lblFENTATIA.Size = new System.Drawing.Size(765, 62);
            this.lblFENTATIA.TabIndex = 27;
            this.lblFENTATIA.Text = resources.GetString("lblFENTATIA.Text");
            // 
            // grpInvestmentloesung
            // 
            this.grpInvestmentloesung.Controls.Add(this.flowLayoutPanel1);
            this.grpInvestmentloesung.Controls.Add(this.lblInvestmentloesung);
            this.grpInvestmentloesung.Location = new System.Drawing.Point(3, 91);
            this.grpInvestmentloesung.Name = "grpInvestmentloesung";
            this.grpInvestmentloesung.Size = new System.Drawing.Size(791, 105);
            this.grpInvestmentloesung.TabIndex = 11;
            this.grpInvestmentloesung.Text = "Investmentlösung";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlFENTATIA);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 49);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(777, 53);
            this.flowLayoutPanel1.TabIndex = 22;
            // 
            // pnlFENTATIA
            // 
            // 
            // pnlFENTATIA.ClientArea
            // 
            this.pnlFENTATIA.ClientArea.Controls.Add(this.btnGarantieschieber);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAWarning);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAHinweis);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAWahl);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.neFENTATIAAnteil);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.rdbFENTATIAFondsJa);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.label1);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAAnteil);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.naAPMAnteil);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.rdbFENTATIAFondsNein);
            this.pnlFENTATIA.Location = new System.Drawing.Point(0, 4);
            this.pnlFENTATIA.Name = "pnlFENTATIA";
            this.pnlFENTATIA.Size = new System.Drawing.Size(773, 50);
            this.pnlFENTATIA.TabIndex = 21;
            // 
            // btnGarantieschieber
            // 
            appearance3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnGarantieschieber.Appearance = appearance3;
            this.btnGarantieschieber.BackColorInternal = System.Drawing.Color.White;
            this.btnGarantieschieber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnGarantieschieber.ForeColor = System.Drawing.Color.Black;
            this.btnGarantieschieber.Location = new System.Drawing.Point(247, 23);
            this.btnGarantieschieber.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnGarantieschieber.Name = "btnGarantieschieber";
            this.btnGarantieschieber.Size = new System.Drawing.Size(111, 25);
            this.btnGarantieschieber.TabIndex = 59;
            this.btnGarantieschieber.Tag = "buttonDefault";
            this.btnGarantieschieber.Text = "Garantieschieber";
            this.btnGarantieschieber.Click += new System.EventHandler(this.btnGarantieschieber_Click);
            // 
            // lblFENTATIAWarning
            // 
            this.lblFENTATIAWarning.Location = new System.Drawing.Point(399, 0);
            this.lblFENTATIAWarning.Name = "lblFENTATIAWarning";
            this.lblFENTATIAWarning.Size = new System.Drawing.Size(371, 22);
            this.lblFENTATIAWarning.TabIndex = 58;
            this.lblFENTATIAWarning.Tag = "";
            this.lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Mindestaufschubdauer 10 Jahre.";
            // 
            // lblFENTATIAHinweis
            // 
            this.lblFENTATIAHinweis.Location = new System.Drawing.Point(399, 0);
            this.lblFENTATIAHinweis.Name = "lblFENTATIAHinweis";
            this.lblFENTATIAHinweis.Size = new System.Drawing.Size(371, 22);
            this.lblFENTATIAHinweis.TabIndex = 57;
            this.lblFENTATIAHinweis.Tag = "";
            this.lblFENTATIAHinweis.Text = "Kein laufender Beitrag möglich, Mindestaufschubdauer 12 Jahre.";
            // 
            // lblFENTATIAWahl
            // 
            this.lblFENTATIAWahl.Location = new System.Drawing.Point(0, 0);
            this.lblFENTATIAWahl.Name = "lblFENTATIAWahl";
            this.lblFENTATIAWahl.Size = new System.Drawing.Size(258, 22);
            this.lblFENTATIAWahl.TabIndex = 13;
            this.lblFENTATIAWahl.Text = "Berücksichtigung des FENTATIA-Fonds?";
            // 
            // neFENTATIAAnteil
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFENTATIAAnteil.Appearance = appearance4;
            this.neFENTATIAAnteil.AutoSize = false;
            this.neFENTATIAAnteil.DataFilter = percentageDataFilter1;
            this.neFENTATIAAnteil.Location = new System.Drawing.Point(363, 25);
            this.neFENTATIAAnteil.Margin = new System.Windows.Forms.Padding(0);
            this.neFENTATIAAnteil.MaskInput = "nnn\\%";
            this.neFENTATIAAnteil.MaxValue = 100;
            this.neFENTATIAAnteil.Name = "neFENTATIAAnteil";
            this.neFENTATIAAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFENTATIAAnteil.PromptChar = ' ';
            this.neFENTATIAAnteil.Size = new System.Drawing.Size(66, 22);
            this.neFENTATIAAnteil.TabIndex = 3;
            this.neFENTATIAAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFENTATIAAnteil.Validated += new System.EventHandler(this.neFENTATIAAnteil_Validated);
            // 
            // rdbFENTATIAFondsJa
            // 
            this.rdbFENTATIAFondsJa.Location = new System.Drawing.Point(265, 0);
            this.rdbFENTATIAFondsJa.Name = "rdbFENTATIAFondsJa";
            this.rdbFENTATIAFondsJa.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsJa.TabIndex = 1;
            this.rdbFENTATIAFondsJa.TabStop = true;
            this.rdbFENTATIAFondsJa.Text = "ja";
            this.rdbFENTATIAFondsJa.CheckedChanged += new System.EventHandler(this.rdbFENTATIAFondsJa_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(453, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(220, 22);
            this.label1.TabIndex = 17;
            this.label1.Text = "APM-Anteil in % des Beitrags ";
            // 
            // lblFENTATIAAnteil
            // 
            this.lblFENTATIAAnteil.Location = new System.Drawing.Point(0, 26);
            this.lblFENTATIAAnteil.Name = "lblFENTATIAAnteil";
            this.lblFENTATIAAnteil.Size = new System.Drawing.Size(258, 22);
            this.lblFENTATIAAnteil.TabIndex = 12;
            this.lblFENTATIAAnteil.Text = "FENTATIA-Anteil in % des Beitrags";
            // 
            // naAPMAnteil
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAPMAnteil.Appearance = appearance5;
            this.naAPMAnteil.AutoSize = false;
            this.naAPMAnteil.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAPMAnteil.DataFilter = percentageDataFilter2;
            this.naAPMAnteil.Location = new System.Drawing.Point(693, 26);
            this.naAPMAnteil.Margin = new System.Windows.Forms.Padding(0);
            this.naAPMAnteil.MaskInput = "nnn\\%";
            this.naAPMAnteil.MaxValue = 100;
            this.naAPMAnteil.Name = "naAPMAnteil";
            this.naAPMAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naAPMAnteil.PromptChar = ' ';
            this.naAPMAnteil.ReadOnly = true;
            this.naAPMAnteil.Size = new System.Drawing.Size(78, 22);
            this.naAPMAnteil.TabIndex = 18;
            this.naAPMAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAPMAnteil.TabStop = false;
            // 
            // rdbFENTATIAFondsNein
            // 
            this.rdbFENTATIAFondsNein.Location = new System.Drawing.Point(331, 0);
            this.rdbFENTATIAFondsNein.Name = "rdbFENTATIAFondsNein";
            this.rdbFENTATIAFondsNein.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsNein.TabIndex = 2;
            this.rdbFENTATIAFondsNein.TabStop = true;
            this.rdbFENTATIAFondsNein.Text = "nein";
            // 
            // lblInvestmentloesung
            // 
            this.lblInvestmentloesung.Location = new System.Drawing.Point(6, 16);
            this.lblInvestmentloesung.Name = "lblInvestmentloesung";
            this.lblInvestmentloesung.Size = new System.Drawing.Size(777, 36);
            this.lblInvestmentloesung.TabIndex = 11;
            this.lblInvestmentloesung.Text = "Sie wünschen eine Kapitalanlage durch die Nordstern Versicherung. Diese erfolgt durch das Automatische Portfolio Management (APM). Eine Kombination mit dem FENTATIA-Fonds ist möglich.";
            // 
            // grpZusatzinformationen
            // 
            this.grpZusatzinformationen.Controls.Add(this.ultraTabControl1);
            this.grpZusatzinformationen.Location = new System.Drawing.Point(3, 197);
            this.grpZusatzinformationen.Name = "grpZusatzinformationen";
            this.grpZusatzinformationen.Size = new System.Drawing.Size(791, 319);
            this.grpZusatzinformationen.TabIndex = 12;
            this.grpZusatzinformationen.Text = "Zusatzinformationen";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(9, 15);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(776, 296);
            this.ultraTabControl1.TabIndex = 0;
            ultraTab1.Key = "apm";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "APM";
            ultraTab2.Key = "fentatia";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "FENTATIA";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabControl1.TabStop = false;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(772, 270);
            // 
            // ctrlAnlegertypBestimmen1
            // 
            this.ctrlAnlegertypBestimmen1.Location = new System.Drawing.Point(3, 4);
            this.ctrlAnlegertypBestimmen1.Name = "ctrlAnlegertypBestimmen1";
            this.ctrlAnlegertypBestimmen1.Size = new System.Drawing.Size(791, 89);
            this.ctrlAnlegertypBestimmen1.Style = null;
            this.ctrlAnlegertypBestimmen1.TabIndex = 0;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ctrlAPMInvestment
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ctrlAnlegertypBestimmen1);
            this.Controls.Add(this.grpZusatzinformationen);
            this.Controls.Add(this.grpInvestmentloesung);
            this.Name = "ctrlAPMInvestment";
            this.Size = new System.Drawing.Size(798, 528);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpInvestmentloesung)).EndInit();
            this.grpInvestmentloesung.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlFENTATIA.ClientArea.ResumeLayout(false);
            this.pnlFENTATIA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAPMAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpZusatzinformationen)).EndInit();
            this.grpZusatzinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        protected Infragistics.Win.Misc.UltraGroupBox grpInvestmentloesung;
        protected Infragistics.Win.Misc.UltraGroupBox grpZusatzinformationen;
        protected Infragistics.Win.Misc.UltraLabel lblInvestmentloesung;
        protected Infragistics.Win.Misc.UltraLabel lblAPM;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected Common_UI.Components.Input.PercentageInput naAPMAnteil;
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsNein;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAAnteil;
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsJa;
        protected Common_UI.Components.Input.PercentageInput neFENTATIAAnteil;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAWahl;
        private Common_UI.ButtonControls.InfoButton infoAPM;
        private Infragistics.Win.Misc.UltraPanel pnlFENTATIA;
        protected Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbAPM;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbFENTATIA;  //Tag = "ignore"
        protected internal ctrlAnlegertypBestimmen ctrlAnlegertypBestimmen1;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIA;
        private Common_UI.ButtonControls.InfoButton infoFENTATIA;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAHinweis;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAWarning;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraButton btnGarantieschieber;
    }
}
