namespace Common_UI.ApplicationFrames
{
    partial class InfoSozialversicherungsDaten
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
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neKrankenPflegeversicherungVI = new Common_UI.Components.Input.CurrencyInput();
            this.neArbeitslosenversicherungVI = new Common_UI.Components.Input.CurrencyInput();
            this.neRentenversicherungVI = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenversicherungVI = new Infragistics.Win.Misc.UltraLabel();
            this.grpEhepartner = new Infragistics.Win.Misc.UltraGroupBox();
            this.neKrankenPflegeversicherungPA = new Common_UI.Components.Input.CurrencyInput();
            this.neArbeitslosenversicherungPA = new Common_UI.Components.Input.CurrencyInput();
            this.neRentenversicherungPA = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenversicherungPA = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenPflegeversicherungVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitslosenversicherungVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenversicherungVI)).BeginInit();
            this.grpEhepartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenPflegeversicherungPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitslosenversicherungPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenversicherungPA)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.None;
            this.pnlHeader.Size = new System.Drawing.Size(605, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(96, 13);
            this.lblTitel.Text = "Sozialversicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(477, 173);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(252, 167);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neKrankenPflegeversicherungVI);
            this.groupBox1.Controls.Add(this.neArbeitslosenversicherungVI);
            this.groupBox1.Controls.Add(this.neRentenversicherungVI);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.lblRentenversicherungVI);
            this.groupBox1.Location = new System.Drawing.Point(12, 49);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(282, 102);
            this.groupBox1.TabIndex = 6;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Interessent";
            // 
            // neKrankenPflegeversicherungVI
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKrankenPflegeversicherungVI.Appearance = appearance22;
            this.neKrankenPflegeversicherungVI.AutoSize = false;
            this.neKrankenPflegeversicherungVI.Location = new System.Drawing.Point(187, 71);
            this.neKrankenPflegeversicherungVI.Name = "neKrankenPflegeversicherungVI";
            this.neKrankenPflegeversicherungVI.PromptChar = ' ';
            this.neKrankenPflegeversicherungVI.ReadOnly = true;
            this.neKrankenPflegeversicherungVI.Size = new System.Drawing.Size(80, 22);
            this.neKrankenPflegeversicherungVI.TabIndex = 5;
            this.neKrankenPflegeversicherungVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKrankenPflegeversicherungVI.TabStop = false;
            // 
            // neArbeitslosenversicherungVI
            // 
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neArbeitslosenversicherungVI.Appearance = appearance23;
            this.neArbeitslosenversicherungVI.AutoSize = false;
            this.neArbeitslosenversicherungVI.Location = new System.Drawing.Point(187, 45);
            this.neArbeitslosenversicherungVI.Name = "neArbeitslosenversicherungVI";
            this.neArbeitslosenversicherungVI.PromptChar = ' ';
            this.neArbeitslosenversicherungVI.ReadOnly = true;
            this.neArbeitslosenversicherungVI.Size = new System.Drawing.Size(80, 22);
            this.neArbeitslosenversicherungVI.TabIndex = 4;
            this.neArbeitslosenversicherungVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitslosenversicherungVI.TabStop = false;
            // 
            // neRentenversicherungVI
            // 
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRentenversicherungVI.Appearance = appearance24;
            this.neRentenversicherungVI.AutoSize = false;
            this.neRentenversicherungVI.Location = new System.Drawing.Point(187, 19);
            this.neRentenversicherungVI.Name = "neRentenversicherungVI";
            this.neRentenversicherungVI.PromptChar = ' ';
            this.neRentenversicherungVI.ReadOnly = true;
            this.neRentenversicherungVI.Size = new System.Drawing.Size(80, 22);
            this.neRentenversicherungVI.TabIndex = 3;
            this.neRentenversicherungVI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenversicherungVI.TabStop = false;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 74);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(149, 13);
            this.label2.TabIndex = 2;
            this.label2.Text = "Kranken-/ Pflegeversicherung";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 48);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(125, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Arbeitslosenversicherung";
            // 
            // lblRentenversicherungVI
            // 
            this.lblRentenversicherungVI.AutoSize = true;
            this.lblRentenversicherungVI.Location = new System.Drawing.Point(6, 22);
            this.lblRentenversicherungVI.Name = "lblRentenversicherungVI";
            this.lblRentenversicherungVI.Size = new System.Drawing.Size(103, 13);
            this.lblRentenversicherungVI.TabIndex = 0;
            this.lblRentenversicherungVI.Text = "Rentenversicherung";
            // 
            // grpEhepartner
            // 
            this.grpEhepartner.Controls.Add(this.neKrankenPflegeversicherungPA);
            this.grpEhepartner.Controls.Add(this.neArbeitslosenversicherungPA);
            this.grpEhepartner.Controls.Add(this.neRentenversicherungPA);
            this.grpEhepartner.Controls.Add(this.label3);
            this.grpEhepartner.Controls.Add(this.label4);
            this.grpEhepartner.Controls.Add(this.lblRentenversicherungPA);
            this.grpEhepartner.Location = new System.Drawing.Point(311, 49);
            this.grpEhepartner.Name = "grpEhepartner";
            this.grpEhepartner.Size = new System.Drawing.Size(282, 102);
            this.grpEhepartner.TabIndex = 7;
            this.grpEhepartner.TabStop = false;
            this.grpEhepartner.Text = "Partner";
            // 
            // neKrankenPflegeversicherungPA
            // 
            appearance25.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKrankenPflegeversicherungPA.Appearance = appearance25;
            this.neKrankenPflegeversicherungPA.AutoSize = false;
            this.neKrankenPflegeversicherungPA.Location = new System.Drawing.Point(188, 71);
            this.neKrankenPflegeversicherungPA.Name = "neKrankenPflegeversicherungPA";
            this.neKrankenPflegeversicherungPA.PromptChar = ' ';
            this.neKrankenPflegeversicherungPA.ReadOnly = true;
            this.neKrankenPflegeversicherungPA.Size = new System.Drawing.Size(80, 22);
            this.neKrankenPflegeversicherungPA.TabIndex = 5;
            this.neKrankenPflegeversicherungPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKrankenPflegeversicherungPA.TabStop = false;
            // 
            // neArbeitslosenversicherungPA
            // 
            appearance26.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neArbeitslosenversicherungPA.Appearance = appearance26;
            this.neArbeitslosenversicherungPA.AutoSize = false;
            this.neArbeitslosenversicherungPA.Location = new System.Drawing.Point(188, 45);
            this.neArbeitslosenversicherungPA.Name = "neArbeitslosenversicherungPA";
            this.neArbeitslosenversicherungPA.PromptChar = ' ';
            this.neArbeitslosenversicherungPA.ReadOnly = true;
            this.neArbeitslosenversicherungPA.Size = new System.Drawing.Size(80, 22);
            this.neArbeitslosenversicherungPA.TabIndex = 4;
            this.neArbeitslosenversicherungPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitslosenversicherungPA.TabStop = false;
            // 
            // neRentenversicherungPA
            // 
            appearance27.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRentenversicherungPA.Appearance = appearance27;
            this.neRentenversicherungPA.AutoSize = false;
            this.neRentenversicherungPA.Location = new System.Drawing.Point(188, 19);
            this.neRentenversicherungPA.Name = "neRentenversicherungPA";
            this.neRentenversicherungPA.PromptChar = ' ';
            this.neRentenversicherungPA.ReadOnly = true;
            this.neRentenversicherungPA.Size = new System.Drawing.Size(80, 22);
            this.neRentenversicherungPA.TabIndex = 3;
            this.neRentenversicherungPA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenversicherungPA.TabStop = false;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(6, 74);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(149, 13);
            this.label3.TabIndex = 2;
            this.label3.Text = "Kranken-/ Pflegeversicherung";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(6, 48);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(125, 13);
            this.label4.TabIndex = 1;
            this.label4.Text = "Arbeitslosenversicherung";
            // 
            // lblRentenversicherungPA
            // 
            this.lblRentenversicherungPA.AutoSize = true;
            this.lblRentenversicherungPA.Location = new System.Drawing.Point(6, 22);
            this.lblRentenversicherungPA.Name = "lblRentenversicherungPA";
            this.lblRentenversicherungPA.Size = new System.Drawing.Size(103, 13);
            this.lblRentenversicherungPA.TabIndex = 0;
            this.lblRentenversicherungPA.Text = "Rentenversicherung";
            // 
            // InfoSozialversicherungsDaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(605, 200);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpEhepartner);
            this.Name = "InfoSozialversicherungsDaten";
            this.Text = "InfoSozialversicherungsDaten";
            this.Titel = "Sozialversicherung";
            this.Controls.SetChildIndex(this.grpEhepartner, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenPflegeversicherungVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitslosenversicherungVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenversicherungVI)).EndInit();
            this.grpEhepartner.ResumeLayout(false);
            this.grpEhepartner.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenPflegeversicherungPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitslosenversicherungPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenversicherungPA)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Common_UI.Components.Input.CurrencyInput neKrankenPflegeversicherungVI;
        private Common_UI.Components.Input.CurrencyInput neArbeitslosenversicherungVI;
        private Common_UI.Components.Input.CurrencyInput neRentenversicherungVI;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel lblRentenversicherungVI;
        private Infragistics.Win.Misc.UltraGroupBox grpEhepartner;
        private Common_UI.Components.Input.CurrencyInput neKrankenPflegeversicherungPA;
        private Common_UI.Components.Input.CurrencyInput neArbeitslosenversicherungPA;
        private Common_UI.Components.Input.CurrencyInput neRentenversicherungPA;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel lblRentenversicherungPA;
    }
}
