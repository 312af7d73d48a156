namespace Tool_UI.BAVArbG.ApplicationFrames
{
    partial class DetailSVDaten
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
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            this.panelRente = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragRVSZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.panelAV = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragAVSZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragKVSZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPflege = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragPVSZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragPVSZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitragKVSZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitragRVSZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.naBeitragAVSZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.panelRente.ClientArea.SuspendLayout();
            this.panelRente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRVSZ1)).BeginInit();
            this.panelAV.ClientArea.SuspendLayout();
            this.panelAV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAVSZ1)).BeginInit();
            this.pnlKrankversicherung.ClientArea.SuspendLayout();
            this.pnlKrankversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVSZ1)).BeginInit();
            this.pnlPflege.ClientArea.SuspendLayout();
            this.pnlPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPVSZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPVSZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVSZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRVSZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAVSZ2)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(419, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(126, 14);
            this.lblTitel.Text = "Sozialabgabenersparnis";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(307, 214);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(166, 214);
            this.btnOk.TabIndex = 7;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // panelRente
            // 
            // 
            // panelRente.ClientArea
            // 
            this.panelRente.ClientArea.Controls.Add(this.naBeitragRVSZ1);
            this.panelRente.ClientArea.Controls.Add(this.label14);
            this.panelRente.Location = new System.Drawing.Point(9, 74);
            this.panelRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panelRente.Name = "panelRente";
            this.panelRente.Size = new System.Drawing.Size(290, 22);
            this.panelRente.TabIndex = 71;
            // 
            // naBeitragRVSZ1
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragRVSZ1.Appearance = appearance2;
            this.naBeitragRVSZ1.AutoSize = false;
            this.naBeitragRVSZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragRVSZ1.Location = new System.Drawing.Point(198, 0);
            this.naBeitragRVSZ1.Name = "naBeitragRVSZ1";
            this.naBeitragRVSZ1.PromptChar = ' ';
            this.naBeitragRVSZ1.ReadOnly = true;
            this.naBeitragRVSZ1.Size = new System.Drawing.Size(88, 22);
            this.naBeitragRVSZ1.TabIndex = 34;
            this.naBeitragRVSZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragRVSZ1.TabStop = false;
            // 
            // label14
            // 
            this.label14.BackColorInternal = System.Drawing.Color.Transparent;
            this.label14.Location = new System.Drawing.Point(8, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(184, 22);
            this.label14.TabIndex = 33;
            this.label14.Text = "Rentenversicherung";
            // 
            // panelAV
            // 
            // 
            // panelAV.ClientArea
            // 
            this.panelAV.ClientArea.Controls.Add(this.naBeitragAVSZ1);
            this.panelAV.ClientArea.Controls.Add(this.label16);
            this.panelAV.Location = new System.Drawing.Point(9, 102);
            this.panelAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panelAV.Name = "panelAV";
            this.panelAV.Size = new System.Drawing.Size(290, 22);
            this.panelAV.TabIndex = 72;
            // 
            // naBeitragAVSZ1
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragAVSZ1.Appearance = appearance4;
            this.naBeitragAVSZ1.AutoSize = false;
            this.naBeitragAVSZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragAVSZ1.Location = new System.Drawing.Point(198, 0);
            this.naBeitragAVSZ1.Name = "naBeitragAVSZ1";
            this.naBeitragAVSZ1.PromptChar = ' ';
            this.naBeitragAVSZ1.ReadOnly = true;
            this.naBeitragAVSZ1.Size = new System.Drawing.Size(88, 22);
            this.naBeitragAVSZ1.TabIndex = 38;
            this.naBeitragAVSZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragAVSZ1.TabStop = false;
            // 
            // label16
            // 
            this.label16.BackColorInternal = System.Drawing.Color.Transparent;
            this.label16.Location = new System.Drawing.Point(8, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(184, 22);
            this.label16.TabIndex = 37;
            this.label16.Text = "Arbeitslosenversicherung";
            // 
            // pnlKrankversicherung
            // 
            // 
            // pnlKrankversicherung.ClientArea
            // 
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.naBeitragKVSZ1);
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.label18);
            this.pnlKrankversicherung.Location = new System.Drawing.Point(9, 130);
            this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlKrankversicherung.Name = "pnlKrankversicherung";
            this.pnlKrankversicherung.Size = new System.Drawing.Size(290, 22);
            this.pnlKrankversicherung.TabIndex = 73;
            // 
            // naBeitragKVSZ1
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragKVSZ1.Appearance = appearance6;
            this.naBeitragKVSZ1.AutoSize = false;
            this.naBeitragKVSZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKVSZ1.Location = new System.Drawing.Point(198, 0);
            this.naBeitragKVSZ1.Name = "naBeitragKVSZ1";
            this.naBeitragKVSZ1.PromptChar = ' ';
            this.naBeitragKVSZ1.ReadOnly = true;
            this.naBeitragKVSZ1.Size = new System.Drawing.Size(88, 22);
            this.naBeitragKVSZ1.TabIndex = 43;
            this.naBeitragKVSZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragKVSZ1.TabStop = false;
            // 
            // label18
            // 
            this.label18.BackColorInternal = System.Drawing.Color.Transparent;
            this.label18.Location = new System.Drawing.Point(8, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(184, 22);
            this.label18.TabIndex = 41;
            this.label18.Text = "Krankenversicherung";
            // 
            // pnlPflege
            // 
            // 
            // pnlPflege.ClientArea
            // 
            this.pnlPflege.ClientArea.Controls.Add(this.naBeitragPVSZ1);
            this.pnlPflege.ClientArea.Controls.Add(this.label6);
            this.pnlPflege.Location = new System.Drawing.Point(9, 158);
            this.pnlPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlPflege.Name = "pnlPflege";
            this.pnlPflege.Size = new System.Drawing.Size(290, 22);
            this.pnlPflege.TabIndex = 74;
            // 
            // naBeitragPVSZ1
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragPVSZ1.Appearance = appearance8;
            this.naBeitragPVSZ1.AutoSize = false;
            this.naBeitragPVSZ1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragPVSZ1.Location = new System.Drawing.Point(198, 0);
            this.naBeitragPVSZ1.Name = "naBeitragPVSZ1";
            this.naBeitragPVSZ1.PromptChar = ' ';
            this.naBeitragPVSZ1.ReadOnly = true;
            this.naBeitragPVSZ1.Size = new System.Drawing.Size(88, 22);
            this.naBeitragPVSZ1.TabIndex = 43;
            this.naBeitragPVSZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragPVSZ1.TabStop = false;
            // 
            // label6
            // 
            this.label6.BackColorInternal = System.Drawing.Color.Transparent;
            this.label6.Location = new System.Drawing.Point(8, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(184, 22);
            this.label6.TabIndex = 41;
            this.label6.Text = "Pflegeversicherung";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.BackColorInternal = System.Drawing.Color.Transparent;
            this.ultraLabel1.Location = new System.Drawing.Point(207, 46);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(88, 22);
            this.ultraLabel1.TabIndex = 75;
            this.ultraLabel1.Tag = "labelMiddle";
            this.ultraLabel1.Text = "vorher";
            // 
            // naBeitragPVSZ2
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragPVSZ2.Appearance = appearance10;
            this.naBeitragPVSZ2.AutoSize = false;
            this.naBeitragPVSZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragPVSZ2.Location = new System.Drawing.Point(314, 158);
            this.naBeitragPVSZ2.Name = "naBeitragPVSZ2";
            this.naBeitragPVSZ2.PromptChar = ' ';
            this.naBeitragPVSZ2.ReadOnly = true;
            this.naBeitragPVSZ2.Size = new System.Drawing.Size(88, 22);
            this.naBeitragPVSZ2.TabIndex = 78;
            this.naBeitragPVSZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragPVSZ2.TabStop = false;
            // 
            // naBeitragKVSZ2
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragKVSZ2.Appearance = appearance12;
            this.naBeitragKVSZ2.AutoSize = false;
            this.naBeitragKVSZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKVSZ2.Location = new System.Drawing.Point(314, 130);
            this.naBeitragKVSZ2.Name = "naBeitragKVSZ2";
            this.naBeitragKVSZ2.PromptChar = ' ';
            this.naBeitragKVSZ2.ReadOnly = true;
            this.naBeitragKVSZ2.Size = new System.Drawing.Size(88, 22);
            this.naBeitragKVSZ2.TabIndex = 79;
            this.naBeitragKVSZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragKVSZ2.TabStop = false;
            // 
            // naBeitragRVSZ2
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragRVSZ2.Appearance = appearance14;
            this.naBeitragRVSZ2.AutoSize = false;
            this.naBeitragRVSZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragRVSZ2.Location = new System.Drawing.Point(314, 74);
            this.naBeitragRVSZ2.Name = "naBeitragRVSZ2";
            this.naBeitragRVSZ2.PromptChar = ' ';
            this.naBeitragRVSZ2.ReadOnly = true;
            this.naBeitragRVSZ2.Size = new System.Drawing.Size(88, 22);
            this.naBeitragRVSZ2.TabIndex = 77;
            this.naBeitragRVSZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragRVSZ2.TabStop = false;
            // 
            // naBeitragAVSZ2
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragAVSZ2.Appearance = appearance16;
            this.naBeitragAVSZ2.AutoSize = false;
            this.naBeitragAVSZ2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragAVSZ2.Location = new System.Drawing.Point(314, 102);
            this.naBeitragAVSZ2.Name = "naBeitragAVSZ2";
            this.naBeitragAVSZ2.PromptChar = ' ';
            this.naBeitragAVSZ2.ReadOnly = true;
            this.naBeitragAVSZ2.Size = new System.Drawing.Size(88, 22);
            this.naBeitragAVSZ2.TabIndex = 76;
            this.naBeitragAVSZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragAVSZ2.TabStop = false;
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.BackColorInternal = System.Drawing.Color.Transparent;
            this.ultraLabel2.Location = new System.Drawing.Point(314, 46);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(88, 22);
            this.ultraLabel2.TabIndex = 80;
            this.ultraLabel2.Tag = "labelMiddle";
            this.ultraLabel2.Text = "nachher";
            // 
            // DetailSVDaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(419, 251);
            this.Controls.Add(this.ultraLabel2);
            this.Controls.Add(this.naBeitragPVSZ2);
            this.Controls.Add(this.naBeitragKVSZ2);
            this.Controls.Add(this.naBeitragRVSZ2);
            this.Controls.Add(this.naBeitragAVSZ2);
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.panelRente);
            this.Controls.Add(this.panelAV);
            this.Controls.Add(this.pnlKrankversicherung);
            this.Controls.Add(this.pnlPflege);
            this.Name = "DetailSVDaten";
            this.Titel = "Sozialabgabenersparnis";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.pnlPflege, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlKrankversicherung, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.panelAV, 0);
            this.Controls.SetChildIndex(this.panelRente, 0);
            this.Controls.SetChildIndex(this.ultraLabel1, 0);
            this.Controls.SetChildIndex(this.naBeitragAVSZ2, 0);
            this.Controls.SetChildIndex(this.naBeitragRVSZ2, 0);
            this.Controls.SetChildIndex(this.naBeitragKVSZ2, 0);
            this.Controls.SetChildIndex(this.naBeitragPVSZ2, 0);
            this.Controls.SetChildIndex(this.ultraLabel2, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.panelRente.ClientArea.ResumeLayout(false);
            this.panelRente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRVSZ1)).EndInit();
            this.panelAV.ClientArea.ResumeLayout(false);
            this.panelAV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAVSZ1)).EndInit();
            this.pnlKrankversicherung.ClientArea.ResumeLayout(false);
            this.pnlKrankversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVSZ1)).EndInit();
            this.pnlPflege.ClientArea.ResumeLayout(false);
            this.pnlPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPVSZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPVSZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVSZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRVSZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAVSZ2)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel panelRente;
        private Common_UI.Components.Input.CurrencyInput naBeitragRVSZ1;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraPanel panelAV;
        private Common_UI.Components.Input.CurrencyInput naBeitragAVSZ1;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraPanel pnlKrankversicherung;
        private Common_UI.Components.Input.CurrencyInput naBeitragKVSZ1;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Infragistics.Win.Misc.UltraPanel pnlPflege;
        private Common_UI.Components.Input.CurrencyInput naBeitragPVSZ1;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Common_UI.Components.Input.CurrencyInput naBeitragPVSZ2;
        private Common_UI.Components.Input.CurrencyInput naBeitragKVSZ2;
        private Common_UI.Components.Input.CurrencyInput naBeitragRVSZ2;
        private Common_UI.Components.Input.CurrencyInput naBeitragAVSZ2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;

    }
}
