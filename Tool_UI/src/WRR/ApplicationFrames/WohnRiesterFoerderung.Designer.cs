namespace Tool_UI.WRR.ApplicationFrames
{
    partial class WohnRiesterFoerderung
	{
		private System.ComponentModel.IContainer components = null;
		protected Common_UI.Components.Input.CurrencyInput neRiesterfoerderungDarlehensphase;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraGroupBox grpDarlehen;
		private Infragistics.Win.Misc.UltraPanel panel4;
		protected Common_UI.Components.Input.CurrencyInput neDarlehenszinsen;
		protected Common_UI.Components.Input.CurrencyInput neRiesterfoerderungAnsparphase;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label12;
        protected Common_UI.Components.Input.CurrencyInput neWohnRiesterFoerderung;
        private Infragistics.Win.Misc.UltraLabel label1;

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
            this.neRiesterfoerderungDarlehensphase = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.grpDarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.neWohnRiesterFoerderung = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.neDarlehenszinsen = new Common_UI.Components.Input.CurrencyInput();
            this.neRiesterfoerderungAnsparphase = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRiesterfoerderungDarlehensphase)).BeginInit();
            this.grpDarlehen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neWohnRiesterFoerderung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDarlehenszinsen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRiesterfoerderungAnsparphase)).BeginInit();
            this.SuspendLayout();
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(143, 15);
            this.lblTitel.Text = "Wohn-Riester-Förderung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(422, 193);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(208, 193);
            this.btnOk.Size = new System.Drawing.Size(114, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // neRiesterfoerderungDarlehensphase
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRiesterfoerderungDarlehensphase.Appearance = appearance1;
            this.neRiesterfoerderungDarlehensphase.AutoSize = false;
            this.neRiesterfoerderungDarlehensphase.Location = new System.Drawing.Point(356, 57);
            this.neRiesterfoerderungDarlehensphase.Name = "neRiesterfoerderungDarlehensphase";
            this.neRiesterfoerderungDarlehensphase.PromptChar = ' ';
            this.neRiesterfoerderungDarlehensphase.ReadOnly = true;
            this.neRiesterfoerderungDarlehensphase.Size = new System.Drawing.Size(120, 22);
            this.neRiesterfoerderungDarlehensphase.TabIndex = 31;
            this.neRiesterfoerderungDarlehensphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRiesterfoerderungDarlehensphase.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(17, 57);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(293, 22);
            this.label6.TabIndex = 25;
            this.label6.Text = "zzgl. Riester-Förderung (Darlehensphase)";
            // 
            // grpDarlehen
            // 
            this.grpDarlehen.Controls.Add(this.neWohnRiesterFoerderung);
            this.grpDarlehen.Controls.Add(this.label1);
            this.grpDarlehen.Controls.Add(this.panel4);
            this.grpDarlehen.Controls.Add(this.neRiesterfoerderungDarlehensphase);
            this.grpDarlehen.Controls.Add(this.neDarlehenszinsen);
            this.grpDarlehen.Controls.Add(this.neRiesterfoerderungAnsparphase);
            this.grpDarlehen.Controls.Add(this.label6);
            this.grpDarlehen.Controls.Add(this.label11);
            this.grpDarlehen.Controls.Add(this.label12);
            this.grpDarlehen.Location = new System.Drawing.Point(12, 38);
            this.grpDarlehen.Name = "grpDarlehen";
            this.grpDarlehen.Size = new System.Drawing.Size(496, 149);
            this.grpDarlehen.TabIndex = 33;
            this.grpDarlehen.TabStop = false;
            this.grpDarlehen.Text = "Wohn-Riester-Förderung";
            // 
            // neWohnRiesterFoerderung
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neWohnRiesterFoerderung.Appearance = appearance2;
            this.neWohnRiesterFoerderung.AutoSize = false;
            this.neWohnRiesterFoerderung.Location = new System.Drawing.Point(356, 117);
            this.neWohnRiesterFoerderung.Name = "neWohnRiesterFoerderung";
            this.neWohnRiesterFoerderung.PromptChar = ' ';
            this.neWohnRiesterFoerderung.ReadOnly = true;
            this.neWohnRiesterFoerderung.Size = new System.Drawing.Size(120, 22);
            this.neWohnRiesterFoerderung.TabIndex = 35;
            this.neWohnRiesterFoerderung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neWohnRiesterFoerderung.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(17, 117);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(293, 22);
            this.label1.TabIndex = 34;
            this.label1.Text = "= Wohn-Riester-Förderung";
            // 
            // panel4
            // 
            this.panel4.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel4.Location = new System.Drawing.Point(20, 110);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(456, 1);
            this.panel4.TabIndex = 33;
            // 
            // neDarlehenszinsen
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neDarlehenszinsen.Appearance = appearance3;
            this.neDarlehenszinsen.AutoSize = false;
            this.neDarlehenszinsen.Location = new System.Drawing.Point(356, 83);
            this.neDarlehenszinsen.Name = "neDarlehenszinsen";
            this.neDarlehenszinsen.PromptChar = ' ';
            this.neDarlehenszinsen.ReadOnly = true;
            this.neDarlehenszinsen.Size = new System.Drawing.Size(120, 22);
            this.neDarlehenszinsen.TabIndex = 29;
            this.neDarlehenszinsen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDarlehenszinsen.TabStop = false;
            // 
            // neRiesterfoerderungAnsparphase
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRiesterfoerderungAnsparphase.Appearance = appearance4;
            this.neRiesterfoerderungAnsparphase.AutoSize = false;
            this.neRiesterfoerderungAnsparphase.Location = new System.Drawing.Point(356, 31);
            this.neRiesterfoerderungAnsparphase.Name = "neRiesterfoerderungAnsparphase";
            this.neRiesterfoerderungAnsparphase.PromptChar = ' ';
            this.neRiesterfoerderungAnsparphase.ReadOnly = true;
            this.neRiesterfoerderungAnsparphase.Size = new System.Drawing.Size(120, 22);
            this.neRiesterfoerderungAnsparphase.TabIndex = 28;
            this.neRiesterfoerderungAnsparphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRiesterfoerderungAnsparphase.TabStop = false;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(17, 83);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(293, 22);
            this.label11.TabIndex = 23;
            this.label11.Text = "zzgl. ersparte Darlehenszinsen";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(17, 31);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(333, 22);
            this.label12.TabIndex = 22;
            this.label12.Text = "Riester-Förderung (Ansparphase, inkl. Zinsen) ";
            // 
            // WohnRiesterFoerderung
            // 
            this.ClientSize = new System.Drawing.Size(520, 222);
            this.Controls.Add(this.grpDarlehen);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "WohnRiesterFoerderung";
            this.Titel = "Wohn-Riester-Förderung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpDarlehen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neRiesterfoerderungDarlehensphase)).EndInit();
            this.grpDarlehen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neWohnRiesterFoerderung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDarlehenszinsen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRiesterfoerderungAnsparphase)).EndInit();
            this.ResumeLayout(false);
        }
     }
}
