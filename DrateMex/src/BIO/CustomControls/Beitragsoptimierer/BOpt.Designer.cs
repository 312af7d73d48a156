namespace DrateMex.BIO.CustomControls.Beitragsoptimierer
{
    partial class BOpt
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
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.chkLock = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlBottom = new Infragistics.Win.Misc.UltraPanel();
            this.vfBUS = new VorsorgeFarbe();
            this.lblPM4 = new Infragistics.Win.Misc.UltraLabel();
            this.txtLueckeNachUmsetzung = new Common_UI.Components.Input.CurrencyInput();
            this.lblPM3 = new Infragistics.Win.Misc.UltraLabel();
            this.txtLueckeVorUmsetzung = new Common_UI.Components.Input.CurrencyInput();
            this.calcButton = new Common_UI.ButtonControls.CalcButton();
            this.lblPM2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblPM1 = new Infragistics.Win.Misc.UltraLabel();
            this.txtRente = new Common_UI.Components.Input.CurrencyInput();
            this.txtBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.txtBeitragPercent = new Common_UI.Components.Input.PercentageInput();
            this.pnlTop = new Infragistics.Win.Misc.UltraPanel();
            this.chkUmsetzen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.chkLock)).BeginInit();
            this.pnlBottom.ClientArea.SuspendLayout();
            this.pnlBottom.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLueckeNachUmsetzung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLueckeVorUmsetzung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeitragPercent)).BeginInit();
            this.pnlTop.ClientArea.SuspendLayout();
            this.pnlTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkUmsetzen)).BeginInit();
            this.SuspendLayout();
            // 
            // chkLock
            // 
            this.chkLock.AutoSize = true;
            this.chkLock.Location = new System.Drawing.Point(68, 4);
            this.chkLock.Name = "chkLock";
            this.chkLock.Size = new System.Drawing.Size(97, 17);
            this.chkLock.TabIndex = 0;
            this.chkLock.Tag = "ignore";
            this.chkLock.Text = "Beitrag fixieren";
            this.chkLock.CheckedChanged += new System.EventHandler(this.chkLock_CheckedChanged);
            // 
            // pnlBottom
            // 
            this.pnlBottom.ClientArea.Controls.Add(this.vfBUS);
            this.pnlBottom.ClientArea.Controls.Add(this.lblPM4);
            this.pnlBottom.ClientArea.Controls.Add(this.txtLueckeNachUmsetzung);
            this.pnlBottom.ClientArea.Controls.Add(this.lblPM3);
            this.pnlBottom.ClientArea.Controls.Add(this.txtLueckeVorUmsetzung);
            this.pnlBottom.ClientArea.Controls.Add(this.calcButton);
            this.pnlBottom.ClientArea.Controls.Add(this.lblPM2);
            this.pnlBottom.ClientArea.Controls.Add(this.lblPM1);
            this.pnlBottom.ClientArea.Controls.Add(this.txtRente);
            this.pnlBottom.ClientArea.Controls.Add(this.txtBeitrag);
            this.pnlBottom.ClientArea.Controls.Add(this.txtBeitragPercent);
            this.pnlBottom.ClientArea.Controls.Add(this.chkLock);
            this.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlBottom.Location = new System.Drawing.Point(0, 331);
            this.pnlBottom.Name = "pnlBottom";
            this.pnlBottom.Size = new System.Drawing.Size(262, 77);
            this.pnlBottom.TabIndex = 1;
            this.pnlBottom.Tag = "ignore";
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(46, 105);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 134;
            // 
            // lblPM4
            // 
            this.lblPM4.Location = new System.Drawing.Point(174, 108);
            this.lblPM4.Name = "lblPM4";
            this.lblPM4.Size = new System.Drawing.Size(48, 17);
            this.lblPM4.TabIndex = 133;
            this.lblPM4.Text = "p.M.";
            this.lblPM4.Visible = false;
            // 
            // txtLueckeNachUmsetzung
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.txtLueckeNachUmsetzung.Appearance = appearance1;
            this.txtLueckeNachUmsetzung.AutoSize = false;
            this.txtLueckeNachUmsetzung.Location = new System.Drawing.Point(68, 105);
            this.txtLueckeNachUmsetzung.Name = "txtLueckeNachUmsetzung";
            this.txtLueckeNachUmsetzung.PromptChar = ' ';
            this.txtLueckeNachUmsetzung.ReadOnly = true;
            this.txtLueckeNachUmsetzung.Size = new System.Drawing.Size(100, 20);
            this.txtLueckeNachUmsetzung.TabIndex = 132;
            this.txtLueckeNachUmsetzung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtLueckeNachUmsetzung.TabStop = false;
            // 
            // lblPM3
            // 
            this.lblPM3.Location = new System.Drawing.Point(174, 82);
            this.lblPM3.Name = "lblPM3";
            this.lblPM3.Size = new System.Drawing.Size(48, 17);
            this.lblPM3.TabIndex = 131;
            this.lblPM3.Text = "p.M.";
            this.lblPM3.Visible = false;
            // 
            // txtLueckeVorUmsetzung
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.txtLueckeVorUmsetzung.Appearance = appearance2;
            this.txtLueckeVorUmsetzung.AutoSize = false;
            this.txtLueckeVorUmsetzung.Location = new System.Drawing.Point(68, 79);
            this.txtLueckeVorUmsetzung.Name = "txtLueckeVorUmsetzung";
            this.txtLueckeVorUmsetzung.PromptChar = ' ';
            this.txtLueckeVorUmsetzung.ReadOnly = true;
            this.txtLueckeVorUmsetzung.Size = new System.Drawing.Size(100, 20);
            this.txtLueckeVorUmsetzung.TabIndex = 130;
            this.txtLueckeVorUmsetzung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtLueckeVorUmsetzung.TabStop = false;
            // 
            // calcButton
            // 
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            this.calcButton.Appearance = appearance3;
            this.calcButton.BackColorInternal = System.Drawing.Color.Blue;
            this.calcButton.ForeColor = System.Drawing.Color.Blue;
            this.calcButton.Location = new System.Drawing.Point(40, 25);
            this.calcButton.Name = "calcButton";
            this.calcButton.Size = new System.Drawing.Size(22, 22);
            this.calcButton.TabIndex = 129;
            this.calcButton.TabStop = false;
            this.calcButton.Tag = "calcButton";
            this.calcButton.Click += new System.EventHandler(this.calcButton_Click);
            // 
            // lblPM2
            // 
            this.lblPM2.Location = new System.Drawing.Point(174, 56);
            this.lblPM2.Name = "lblPM2";
            this.lblPM2.Size = new System.Drawing.Size(48, 17);
            this.lblPM2.TabIndex = 37;
            this.lblPM2.Text = "p.M.";
            this.lblPM2.Visible = false;
            // 
            // lblPM1
            // 
            this.lblPM1.Location = new System.Drawing.Point(174, 30);
            this.lblPM1.Name = "lblPM1";
            this.lblPM1.Size = new System.Drawing.Size(48, 17);
            this.lblPM1.TabIndex = 36;
            this.lblPM1.Text = "p.M.";
            // 
            // txtRente
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.txtRente.Appearance = appearance4;
            this.txtRente.AutoSize = false;
            this.txtRente.Location = new System.Drawing.Point(68, 53);
            this.txtRente.Name = "txtRente";
            this.txtRente.PromptChar = ' ';
            this.txtRente.ReadOnly = true;
            this.txtRente.Size = new System.Drawing.Size(100, 22);
            this.txtRente.TabIndex = 35;
            this.txtRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtRente.TabStop = false;
            // 
            // txtBeitrag
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.txtBeitrag.Appearance = appearance5;
            this.txtBeitrag.AutoSize = false;
            this.txtBeitrag.Location = new System.Drawing.Point(68, 27);
            this.txtBeitrag.Name = "txtBeitrag";
            this.txtBeitrag.PromptChar = ' ';
            this.txtBeitrag.Size = new System.Drawing.Size(100, 22);
            this.txtBeitrag.TabIndex = 34;
            this.txtBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtBeitrag.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBeitrag_KeyDown);
            this.txtBeitrag.Validated += new System.EventHandler(this.txtBeitrag_Validated);
            // 
            // txtBeitragPercent
            // 
            this.txtBeitragPercent.Appearance = appearance5;
            this.txtBeitragPercent.AutoSize = false;
            this.txtBeitragPercent.DataFilter = percentageDataFilter1;
            this.txtBeitragPercent.Location = new System.Drawing.Point(68, 27);
            this.txtBeitragPercent.MaskInput = "nnn.nn\\%";
            this.txtBeitragPercent.Name = "txtBeitragPercent";
            this.txtBeitragPercent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.txtBeitragPercent.PromptChar = ' ';
            this.txtBeitragPercent.Size = new System.Drawing.Size(100, 22);
            this.txtBeitragPercent.TabIndex = 34;
            this.txtBeitragPercent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtBeitragPercent.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBeitragPercent_KeyDown);
            this.txtBeitragPercent.Validated += new System.EventHandler(this.txtBeitragPercent_Validated);
            // 
            // pnlTop
            // 
            this.pnlTop.ClientArea.Controls.Add(this.chkUmsetzen);
            this.pnlTop.ClientArea.Controls.Add(this.label1);
            this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop.Location = new System.Drawing.Point(0, 0);
            this.pnlTop.Name = "pnlTop";
            this.pnlTop.Size = new System.Drawing.Size(262, 74);
            this.pnlTop.TabIndex = 2;
            this.pnlTop.Tag = "ignore";
            // 
            // chkUmsetzen
            // 
            this.chkUmsetzen.AutoSize = true;
            this.chkUmsetzen.Location = new System.Drawing.Point(68, 53);
            this.chkUmsetzen.Name = "chkUmsetzen";
            this.chkUmsetzen.Size = new System.Drawing.Size(72, 17);
            this.chkUmsetzen.TabIndex = 1;
            this.chkUmsetzen.Text = "Umsetzen";
            this.chkUmsetzen.CheckStateChanged += new System.EventHandler(this.chkUmsetzen_CheckStateChanged);
            // 
            // label1
            // 
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(262, 42);
            this.label1.TabIndex = 0;
            this.label1.Tag = "labelBoldCenter";
            this.label1.Text = "label1";
            // 
            // BOpt
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.pnlTop);
            this.Controls.Add(this.pnlBottom);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "BOpt";
            this.Size = new System.Drawing.Size(262, 408);
            this.Tag = "Ignore";
            ((System.ComponentModel.ISupportInitialize)(this.chkLock)).EndInit();
            this.pnlBottom.ClientArea.ResumeLayout(false);
            this.pnlBottom.ClientArea.PerformLayout();
            this.pnlBottom.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtLueckeNachUmsetzung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLueckeVorUmsetzung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBeitragPercent)).EndInit();
            this.pnlTop.ClientArea.ResumeLayout(false);
            this.pnlTop.ClientArea.PerformLayout();
            this.pnlTop.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkUmsetzen)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkLock;
        private Infragistics.Win.Misc.UltraPanel pnlTop;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUmsetzen;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblPM2;
        private Infragistics.Win.Misc.UltraLabel lblPM1;
        private Common_UI.ButtonControls.CalcButton calcButton;
        private Infragistics.Win.Misc.UltraLabel lblPM4;
        private Infragistics.Win.Misc.UltraLabel lblPM3;
        private VorsorgeFarbe vfBUS;
        internal Common_UI.Components.Input.CurrencyInput txtBeitrag;
        internal Common_UI.Components.Input.CurrencyInput txtRente;
        internal Common_UI.Components.Input.CurrencyInput txtLueckeNachUmsetzung;
        internal Common_UI.Components.Input.CurrencyInput txtLueckeVorUmsetzung;
        private Common_UI.Components.Input.PercentageInput txtBeitragPercent;
        internal Infragistics.Win.Misc.UltraPanel pnlBottom;
    }
}
