namespace Tool_UI.BAVArbG.ApplicationFrames
{
    partial class ErfassungVWL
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.neVLAGBeitrag_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.neVLAGBeitrag_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.naVLGesamtBeitrag_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naVLGesamtBeitrag_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.neVLANBeitrag_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.neVLANBeitrag_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVLAGBeitrag_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLAGBeitrag_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtBeitrag_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtBeitrag_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLANBeitrag_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLANBeitrag_SZ1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(508, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(149, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "VWL-Umwidmung pro Monat";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(271, 160);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(139, 160);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.neVLAGBeitrag_SZ2);
            this.pnlCenter.ClientArea.Controls.Add(this.neVLAGBeitrag_SZ1);
            this.pnlCenter.ClientArea.Controls.Add(this.naVLGesamtBeitrag_SZ2);
            this.pnlCenter.ClientArea.Controls.Add(this.naVLGesamtBeitrag_SZ1);
            this.pnlCenter.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlCenter.ClientArea.Controls.Add(this.neVLANBeitrag_SZ2);
            this.pnlCenter.ClientArea.Controls.Add(this.label20);
            this.pnlCenter.ClientArea.Controls.Add(this.label19);
            this.pnlCenter.ClientArea.Controls.Add(this.neVLANBeitrag_SZ1);
            this.pnlCenter.ClientArea.Controls.Add(this.label2);
            this.pnlCenter.ClientArea.Controls.Add(this.label3);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(508, 192);
            this.pnlCenter.TabIndex = 0;
            // 
            // neVLAGBeitrag_SZ2
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLAGBeitrag_SZ2.Appearance = appearance1;
            this.neVLAGBeitrag_SZ2.AutoSize = false;
            this.neVLAGBeitrag_SZ2.Location = new System.Drawing.Point(389, 76);
            this.neVLAGBeitrag_SZ2.Name = "neVLAGBeitrag_SZ2";
            this.neVLAGBeitrag_SZ2.PromptChar = ' ';
            this.neVLAGBeitrag_SZ2.Size = new System.Drawing.Size(100, 22);
            this.neVLAGBeitrag_SZ2.TabIndex = 3;
            this.neVLAGBeitrag_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLAGBeitrag_SZ2.Validated += new System.EventHandler(this.neVLAGBeitrag_SZ2_Validated);
            // 
            // neVLAGBeitrag_SZ1
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLAGBeitrag_SZ1.Appearance = appearance2;
            this.neVLAGBeitrag_SZ1.AutoSize = false;
            this.neVLAGBeitrag_SZ1.Location = new System.Drawing.Point(264, 76);
            this.neVLAGBeitrag_SZ1.Name = "neVLAGBeitrag_SZ1";
            this.neVLAGBeitrag_SZ1.PromptChar = ' ';
            this.neVLAGBeitrag_SZ1.Size = new System.Drawing.Size(100, 22);
            this.neVLAGBeitrag_SZ1.TabIndex = 1;
            this.neVLAGBeitrag_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLAGBeitrag_SZ1.Validated += new System.EventHandler(this.neVLAGBeitrag_SZ1_Validated);
            // 
            // naVLGesamtBeitrag_SZ2
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVLGesamtBeitrag_SZ2.Appearance = appearance3;
            this.naVLGesamtBeitrag_SZ2.AutoSize = false;
            this.naVLGesamtBeitrag_SZ2.Location = new System.Drawing.Point(389, 130);
            this.naVLGesamtBeitrag_SZ2.Name = "naVLGesamtBeitrag_SZ2";
            this.naVLGesamtBeitrag_SZ2.PromptChar = ' ';
            this.naVLGesamtBeitrag_SZ2.ReadOnly = true;
            this.naVLGesamtBeitrag_SZ2.Size = new System.Drawing.Size(100, 22);
            this.naVLGesamtBeitrag_SZ2.TabIndex = 323;
            this.naVLGesamtBeitrag_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLGesamtBeitrag_SZ2.TabStop = false;
            // 
            // naVLGesamtBeitrag_SZ1
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVLGesamtBeitrag_SZ1.Appearance = appearance4;
            this.naVLGesamtBeitrag_SZ1.AutoSize = false;
            this.naVLGesamtBeitrag_SZ1.Location = new System.Drawing.Point(264, 130);
            this.naVLGesamtBeitrag_SZ1.Name = "naVLGesamtBeitrag_SZ1";
            this.naVLGesamtBeitrag_SZ1.PromptChar = ' ';
            this.naVLGesamtBeitrag_SZ1.ReadOnly = true;
            this.naVLGesamtBeitrag_SZ1.Size = new System.Drawing.Size(100, 22);
            this.naVLGesamtBeitrag_SZ1.TabIndex = 322;
            this.naVLGesamtBeitrag_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLGesamtBeitrag_SZ1.TabStop = false;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(12, 130);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(207, 22);
            this.ultraLabel1.TabIndex = 324;
            this.ultraLabel1.Text = "VWL-Gesamtbeitrag";
            // 
            // neVLANBeitrag_SZ2
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLANBeitrag_SZ2.Appearance = appearance5;
            this.neVLANBeitrag_SZ2.AutoSize = false;
            this.neVLANBeitrag_SZ2.Location = new System.Drawing.Point(389, 102);
            this.neVLANBeitrag_SZ2.Name = "neVLANBeitrag_SZ2";
            this.neVLANBeitrag_SZ2.PromptChar = ' ';
            this.neVLANBeitrag_SZ2.Size = new System.Drawing.Size(100, 22);
            this.neVLANBeitrag_SZ2.TabIndex = 4;
            this.neVLANBeitrag_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLANBeitrag_SZ2.Validated += new System.EventHandler(this.neVLANBeitrag_SZ2_Validated);
            // 
            // label20
            // 
            this.label20.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label20.Location = new System.Drawing.Point(389, 50);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(100, 22);
            this.label20.TabIndex = 321;
            this.label20.Tag = "labelMiddle";
            this.label20.Text = "nachher";
            // 
            // label19
            // 
            this.label19.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label19.Location = new System.Drawing.Point(264, 50);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(100, 22);
            this.label19.TabIndex = 320;
            this.label19.Tag = "labelMiddle";
            this.label19.Text = "vorher";
            // 
            // neVLANBeitrag_SZ1
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVLANBeitrag_SZ1.Appearance = appearance6;
            this.neVLANBeitrag_SZ1.AutoSize = false;
            this.neVLANBeitrag_SZ1.Location = new System.Drawing.Point(264, 102);
            this.neVLANBeitrag_SZ1.Name = "neVLANBeitrag_SZ1";
            this.neVLANBeitrag_SZ1.PromptChar = ' ';
            this.neVLANBeitrag_SZ1.Size = new System.Drawing.Size(100, 22);
            this.neVLANBeitrag_SZ1.TabIndex = 2;
            this.neVLANBeitrag_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVLANBeitrag_SZ1.Validated += new System.EventHandler(this.neVLANBeitrag_SZ1_Validated);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 76);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(207, 22);
            this.label2.TabIndex = 313;
            this.label2.Text = "VWL-AG-Beitrag";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(12, 102);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(207, 22);
            this.label3.TabIndex = 309;
            this.label3.Text = "VWL-AN-Beitrag";
            // 
            // ErfassungVWL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(508, 192);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungVWL";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "VWL-Umwidmung";
            this.Titel = "VWL-Umwidmung pro Monat";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVLAGBeitrag_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLAGBeitrag_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtBeitrag_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLGesamtBeitrag_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLANBeitrag_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neVLANBeitrag_SZ1)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neVLANBeitrag_SZ1;
        private Common_UI.Components.Input.CurrencyInput neVLANBeitrag_SZ2;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label19;
        private Common_UI.Components.Input.CurrencyInput neVLAGBeitrag_SZ2;
        private Common_UI.Components.Input.CurrencyInput neVLAGBeitrag_SZ1;
        private Common_UI.Components.Input.CurrencyInput naVLGesamtBeitrag_SZ2;
        private Common_UI.Components.Input.CurrencyInput naVLGesamtBeitrag_SZ1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
    }
}
