namespace Tool_UI.BAVGR2.ApplicationFrames
{
    partial class DetailSteuer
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
            Infragistics.Win.Appearance appearanceLSt = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceKIST = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceSoli = new Infragistics.Win.Appearance();
            this.panelLSt = new Infragistics.Win.Misc.UltraPanel();
            this.naLSTLZZ = new Common_UI.Components.Input.CurrencyInput();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.panelKIST = new Infragistics.Win.Misc.UltraPanel();
            this.naKirchensteuer = new Common_UI.Components.Input.CurrencyInput();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.panelSoli = new Infragistics.Win.Misc.UltraPanel();
            this.naSOLZLZZ = new Common_UI.Components.Input.CurrencyInput();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.panelLSt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naLSTLZZ)).BeginInit();
            this.panelKIST.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naKirchensteuer)).BeginInit();
            this.panelSoli.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSOLZLZZ)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(350, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(123, 13);
            this.lblTitel.Text = "Steuerrechtliche Abzüge";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(252, 139);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(129, 139);
            this.btnOk.TabIndex = 7;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // panelLSt
            // 
            this.panelLSt.ClientArea.Controls.Add(this.naLSTLZZ);
            this.panelLSt.ClientArea.Controls.Add(this.label25);
            this.panelLSt.Location = new System.Drawing.Point(9, 35);
            this.panelLSt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panelLSt.Name = "panelLSt";
            this.panelLSt.Size = new System.Drawing.Size(327, 22);
            this.panelLSt.TabIndex = 61;
            // 
            // naLSTLZZ
            // 
            appearanceLSt.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naLSTLZZ.Appearance = appearanceLSt;
            this.naLSTLZZ.AutoSize = false;
            this.naLSTLZZ.Location = new System.Drawing.Point(231, 0);
            this.naLSTLZZ.Name = "naLSTLZZ";
            this.naLSTLZZ.PromptChar = ' ';
            this.naLSTLZZ.ReadOnly = true;
            this.naLSTLZZ.Size = new System.Drawing.Size(88, 22);
            this.naLSTLZZ.TabIndex = 46;
            this.naLSTLZZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naLSTLZZ.TabStop = false;
            // 
            // label25
            // 
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Location = new System.Drawing.Point(8, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(217, 22);
            this.label25.TabIndex = 45;
            this.label25.Text = "Lohnsteuer";
            // 
            // panelKIST
            // 
            this.panelKIST.ClientArea.Controls.Add(this.naKirchensteuer);
            this.panelKIST.ClientArea.Controls.Add(this.label23);
            this.panelKIST.Location = new System.Drawing.Point(9, 63);
            this.panelKIST.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panelKIST.Name = "panelKIST";
            this.panelKIST.Size = new System.Drawing.Size(327, 22);
            this.panelKIST.TabIndex = 62;
            // 
            // naKirchensteuer
            // 
            appearanceKIST.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naKirchensteuer.Appearance = appearanceKIST;
            this.naKirchensteuer.AutoSize = false;
            this.naKirchensteuer.Location = new System.Drawing.Point(231, 0);
            this.naKirchensteuer.Name = "naKirchensteuer";
            this.naKirchensteuer.PromptChar = ' ';
            this.naKirchensteuer.ReadOnly = true;
            this.naKirchensteuer.Size = new System.Drawing.Size(88, 22);
            this.naKirchensteuer.TabIndex = 50;
            this.naKirchensteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKirchensteuer.TabStop = false;
            // 
            // label23
            // 
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Location = new System.Drawing.Point(8, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(217, 22);
            this.label23.TabIndex = 49;
            this.label23.Text = "Kirchensteuer";
            // 
            // panelSoli
            // 
            this.panelSoli.ClientArea.Controls.Add(this.naSOLZLZZ);
            this.panelSoli.ClientArea.Controls.Add(this.label21);
            this.panelSoli.Location = new System.Drawing.Point(9, 91);
            this.panelSoli.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panelSoli.Name = "panelSoli";
            this.panelSoli.Size = new System.Drawing.Size(327, 22);
            this.panelSoli.TabIndex = 63;
            // 
            // naSOLZLZZ
            // 
            appearanceSoli.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSOLZLZZ.Appearance = appearanceSoli;
            this.naSOLZLZZ.AutoSize = false;
            this.naSOLZLZZ.Location = new System.Drawing.Point(231, 0);
            this.naSOLZLZZ.Name = "naSOLZLZZ";
            this.naSOLZLZZ.PromptChar = ' ';
            this.naSOLZLZZ.ReadOnly = true;
            this.naSOLZLZZ.Size = new System.Drawing.Size(88, 22);
            this.naSOLZLZZ.TabIndex = 54;
            this.naSOLZLZZ.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSOLZLZZ.TabStop = false;
            // 
            // label21
            // 
            this.label21.BackColor = System.Drawing.Color.Transparent;
            this.label21.Location = new System.Drawing.Point(8, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(217, 22);
            this.label21.TabIndex = 53;
            this.label21.Text = "Solidaritätszuschlag";
            // 
            // DetailSteuer
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(350, 176);
            this.Controls.Add(this.panelLSt);
            this.Controls.Add(this.panelKIST);
            this.Controls.Add(this.panelSoli);
            this.Name = "DetailSteuer";
            this.Titel = "Steuerrechtliche Abzüge";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.panelSoli, 0);
            this.Controls.SetChildIndex(this.panelKIST, 0);
            this.Controls.SetChildIndex(this.panelLSt, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.panelLSt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naLSTLZZ)).EndInit();
            this.panelKIST.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naKirchensteuer)).EndInit();
            this.panelSoli.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSOLZLZZ)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraPanel panelLSt;
        private Common_UI.Components.Input.CurrencyInput naLSTLZZ;
        private Infragistics.Win.Misc.UltraLabel label25;
        private Infragistics.Win.Misc.UltraPanel panelKIST;
        private Common_UI.Components.Input.CurrencyInput naKirchensteuer;
        private Infragistics.Win.Misc.UltraLabel label23;
        private Infragistics.Win.Misc.UltraPanel panelSoli;
        private Common_UI.Components.Input.CurrencyInput naSOLZLZZ;
        private Infragistics.Win.Misc.UltraLabel label21;
    }
}
