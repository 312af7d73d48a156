namespace Tool_UI.BAVArbG.ApplicationFrames
{
    partial class ErfassungAGZuschuss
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
        ///  Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.neAGZUschuss_SZ2 = new Common_UI.Components.Input.CurrencyInput();
            this.neAGZuschussProzent_SZ2 = new Common_UI.Components.Input.PercentageInput();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.neAGZuschussProzent_SZ1 = new Common_UI.Components.Input.PercentageInput();
            this.neAGZUschuss_SZ1 = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZUschuss_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZuschussProzent_SZ2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZuschussProzent_SZ1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZUschuss_SZ1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(508, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(127, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "AG-Zuschuss pro Monat";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(271, 135);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(139, 135);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.neAGZUschuss_SZ2);
            this.pnlCenter.ClientArea.Controls.Add(this.neAGZuschussProzent_SZ2);
            this.pnlCenter.ClientArea.Controls.Add(this.label20);
            this.pnlCenter.ClientArea.Controls.Add(this.label19);
            this.pnlCenter.ClientArea.Controls.Add(this.neAGZuschussProzent_SZ1);
            this.pnlCenter.ClientArea.Controls.Add(this.neAGZUschuss_SZ1);
            this.pnlCenter.ClientArea.Controls.Add(this.label2);
            this.pnlCenter.ClientArea.Controls.Add(this.label3);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(508, 167);
            this.pnlCenter.TabIndex = 0;
            // 
            // neAGZUschuss_SZ2
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAGZUschuss_SZ2.Appearance = appearance11;
            this.neAGZUschuss_SZ2.AutoSize = false;
            this.neAGZUschuss_SZ2.Location = new System.Drawing.Point(389, 102);
            this.neAGZUschuss_SZ2.Name = "neAGZUschuss_SZ2";
            this.neAGZUschuss_SZ2.PromptChar = ' ';
            this.neAGZUschuss_SZ2.Size = new System.Drawing.Size(100, 22);
            this.neAGZUschuss_SZ2.TabIndex = 4;
            this.neAGZUschuss_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neAGZuschussProzent_SZ2
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAGZuschussProzent_SZ2.Appearance = appearance13;
            this.neAGZuschussProzent_SZ2.AutoSize = false;
            this.neAGZuschussProzent_SZ2.DataFilter = percentageDataFilter3;
            this.neAGZuschussProzent_SZ2.Location = new System.Drawing.Point(389, 76);
            this.neAGZuschussProzent_SZ2.MaskInput = "nnn.nn\\%";
            this.neAGZuschussProzent_SZ2.Name = "neAGZuschussProzent_SZ2";
            this.neAGZuschussProzent_SZ2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAGZuschussProzent_SZ2.PromptChar = ' ';
            this.neAGZuschussProzent_SZ2.Size = new System.Drawing.Size(100, 22);
            this.neAGZuschussProzent_SZ2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neAGZuschussProzent_SZ2.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neAGZuschussProzent_SZ2.TabIndex = 3;
            this.neAGZuschussProzent_SZ2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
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
            // neAGZuschussProzent_SZ1
            // 
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAGZuschussProzent_SZ1.Appearance = appearance33;
            this.neAGZuschussProzent_SZ1.AutoSize = false;
            this.neAGZuschussProzent_SZ1.DataFilter = percentageDataFilter4;
            this.neAGZuschussProzent_SZ1.Location = new System.Drawing.Point(264, 76);
            this.neAGZuschussProzent_SZ1.MaskInput = "nnn.nn\\%";
            this.neAGZuschussProzent_SZ1.Name = "neAGZuschussProzent_SZ1";
            this.neAGZuschussProzent_SZ1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAGZuschussProzent_SZ1.PromptChar = ' ';
            this.neAGZuschussProzent_SZ1.Size = new System.Drawing.Size(100, 22);
            this.neAGZuschussProzent_SZ1.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neAGZuschussProzent_SZ1.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neAGZuschussProzent_SZ1.TabIndex = 1;
            this.neAGZuschussProzent_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // neAGZUschuss_SZ1
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAGZUschuss_SZ1.Appearance = appearance12;
            this.neAGZUschuss_SZ1.AutoSize = false;
            this.neAGZUschuss_SZ1.Location = new System.Drawing.Point(264, 102);
            this.neAGZUschuss_SZ1.Name = "neAGZUschuss_SZ1";
            this.neAGZUschuss_SZ1.PromptChar = ' ';
            this.neAGZUschuss_SZ1.Size = new System.Drawing.Size(100, 22);
            this.neAGZUschuss_SZ1.TabIndex = 2;
            this.neAGZUschuss_SZ1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 76);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(207, 22);
            this.label2.TabIndex = 313;
            this.label2.Text = "AG-Zuschuss in Prozent";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(12, 102);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(207, 22);
            this.label3.TabIndex = 309;
            this.label3.Text = "AG-Zuschuss als Festbetrag";
            // 
            // ErfassungAGZuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(508, 167);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungAGZuschuss";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "AG-Zuschuss";
            this.Titel = "AG-Zuschuss pro Monat";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neAGZUschuss_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZuschussProzent_SZ2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZuschussProzent_SZ1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAGZUschuss_SZ1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neAGZUschuss_SZ1;
        private Common_UI.Components.Input.PercentageInput neAGZuschussProzent_SZ1;
        private Common_UI.Components.Input.CurrencyInput neAGZUschuss_SZ2;
        private Common_UI.Components.Input.PercentageInput neAGZuschussProzent_SZ2;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label19;

    }
}
