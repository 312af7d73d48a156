namespace Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten
{
    partial class NebenkostenWohnflaeche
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

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neNebenkostenProQuadradmeter = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neNebenkostenWohnflaeche = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfoNebenkostenProQuadratmeter = new Common_UI.ButtonControls.InfoButton();
            this.neQuadratmeter = new Common_UI.Components.Input.IntegerInput();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenProQuadradmeter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenWohnflaeche)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neQuadratmeter)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(402, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(125, 13);
            this.lblTitel.Text = "Nebenkosten berechnen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(217, 170);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(91, 170);
            this.btnOk.TabIndex = 3;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(2, 64);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(71, 13);
            this.label1.TabIndex = 32;
            this.label1.Text = "Quadratmeter";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(2, 90);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(149, 13);
            this.label2.TabIndex = 33;
            this.label2.Text = "Nebenkosten je Quadratmeter";
            // 
            // neNebenkostenProQuadradmeter
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neNebenkostenProQuadradmeter.Appearance = appearance1;
            this.neNebenkostenProQuadradmeter.AutoSize = false;
            this.neNebenkostenProQuadradmeter.Location = new System.Drawing.Point(267, 87);
            this.neNebenkostenProQuadradmeter.Name = "neNebenkostenProQuadradmeter";
            this.neNebenkostenProQuadradmeter.PromptChar = ' ';
            this.neNebenkostenProQuadradmeter.Size = new System.Drawing.Size(121, 22);
            this.neNebenkostenProQuadradmeter.TabIndex = 2;
            this.neNebenkostenProQuadradmeter.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNebenkostenProQuadradmeter.KeyDown += new System.Windows.Forms.KeyEventHandler(this.neQuadratmeter_KeyDown);
            this.neNebenkostenProQuadradmeter.Validated += new System.EventHandler(this.neNebenkostenProQuadradmeter_Validated);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(2, 116);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(132, 13);
            this.label3.TabIndex = 36;
            this.label3.Text = "Nebenkosten Wohnfläche";
            // 
            // neNebenkostenWohnflaeche
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neNebenkostenWohnflaeche.Appearance = appearance2;
            this.neNebenkostenWohnflaeche.AutoSize = false;
            this.neNebenkostenWohnflaeche.Location = new System.Drawing.Point(267, 113);
            this.neNebenkostenWohnflaeche.Name = "neNebenkostenWohnflaeche";
            this.neNebenkostenWohnflaeche.PromptChar = ' ';
            this.neNebenkostenWohnflaeche.ReadOnly = true;
            this.neNebenkostenWohnflaeche.Size = new System.Drawing.Size(121, 22);
            this.neNebenkostenWohnflaeche.TabIndex = 37;
            this.neNebenkostenWohnflaeche.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNebenkostenWohnflaeche.TabStop = false;
            // 
            // btnInfoNebenkostenProQuadratmeter
            // 
            this.btnInfoNebenkostenProQuadratmeter.BackColor = System.Drawing.Color.Red;
            this.btnInfoNebenkostenProQuadratmeter.ForeColor = System.Drawing.Color.Red;
            this.btnInfoNebenkostenProQuadratmeter.Location = new System.Drawing.Point(242, 87);
            this.btnInfoNebenkostenProQuadratmeter.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoNebenkostenProQuadratmeter.Name = "btnInfoNebenkostenProQuadratmeter";
            this.btnInfoNebenkostenProQuadratmeter.Size = new System.Drawing.Size(22, 22);
            this.btnInfoNebenkostenProQuadratmeter.TabIndex = 38;
            this.btnInfoNebenkostenProQuadratmeter.TabStop = false;
            this.btnInfoNebenkostenProQuadratmeter.Tag = "infoButton";
            this.btnInfoNebenkostenProQuadratmeter.Click += new System.EventHandler(this.btnInfoNebenkostenProQuadratmeter_Click);
            // 
            // neQuadratmeter
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neQuadratmeter.Appearance = appearance3;
            this.neQuadratmeter.AutoSize = false;
            this.neQuadratmeter.Location = new System.Drawing.Point(267, 61);
            this.neQuadratmeter.Name = "neQuadratmeter";
            this.neQuadratmeter.PromptChar = ' ';
            this.neQuadratmeter.Size = new System.Drawing.Size(121, 22);
            this.neQuadratmeter.TabIndex = 1;
            this.neQuadratmeter.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neQuadratmeter.Validated += new System.EventHandler(this.neQuadratmeter_Validated);
            // 
            // NebenkostenWohnflaeche
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(402, 199);
            this.Controls.Add(this.neQuadratmeter);
            this.Controls.Add(this.btnInfoNebenkostenProQuadratmeter);
            this.Controls.Add(this.neNebenkostenWohnflaeche);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.neNebenkostenProQuadradmeter);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Name = "NebenkostenWohnflaeche";
            this.Titel = "Nebenkosten berechnen";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.NebenkostenWohnflaeche_FormClosed);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.neNebenkostenProQuadradmeter, 0);
            this.Controls.SetChildIndex(this.label3, 0);
            this.Controls.SetChildIndex(this.neNebenkostenWohnflaeche, 0);
            this.Controls.SetChildIndex(this.btnInfoNebenkostenProQuadratmeter, 0);
            this.Controls.SetChildIndex(this.neQuadratmeter, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenProQuadradmeter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenWohnflaeche)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neQuadratmeter)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected Common_UI.Components.Input.CurrencyInput neNebenkostenProQuadradmeter;
        private Infragistics.Win.Misc.UltraLabel label3;
        protected Common_UI.Components.Input.CurrencyInput neNebenkostenWohnflaeche;
        protected Common_UI.ButtonControls.InfoButton btnInfoNebenkostenProQuadratmeter;
        protected Common_UI.Components.Input.IntegerInput neQuadratmeter;
    }
}
