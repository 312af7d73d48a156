namespace Common_UI.ApplicationFrames {
    public partial class InfoNettoKindergeld : Common_UI.ApplicationImplementation.Base.UIDetailmasken {

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private Common_Core.Model.Adapter.Steuer.SteuerService service;

        #region Windows Form-Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            this.neSummeNettoeinnahmen = new Common_UI.Components.Input.CurrencyInput();
            this.lblMonatsnettoeinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.neSummeKindergeld = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neSummeNettoeinnahmenInklKindergeld = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoeinnahmen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeKindergeld)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoeinnahmenInklKindergeld)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.None;
            this.pnlHeader.Size = new System.Drawing.Size(388, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(190, 13);
            this.lblTitel.Text = "Monatnettoeinkommen inkl. Kindergeld";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(369, 149);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(144, 143);
            this.btnOk.Size = new System.Drawing.Size(105, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // neSummeNettoeinnahmen
            // 
            appearance43.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.neSummeNettoeinnahmen.Appearance = appearance43;
            this.neSummeNettoeinnahmen.AutoSize = false;
            this.neSummeNettoeinnahmen.Location = new System.Drawing.Point(290, 44);
            this.neSummeNettoeinnahmen.Name = "neSummeNettoeinnahmen";
            this.neSummeNettoeinnahmen.PromptChar = ' ';
            this.neSummeNettoeinnahmen.ReadOnly = true;
            this.neSummeNettoeinnahmen.Size = new System.Drawing.Size(80, 22);
            this.neSummeNettoeinnahmen.TabIndex = 3;
            this.neSummeNettoeinnahmen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ItemController;
            this.neSummeNettoeinnahmen.TabStop = false;
            // 
            // lblMonatsnettoeinkommen
            // 
            this.lblMonatsnettoeinkommen.Location = new System.Drawing.Point(12, 44);
            this.lblMonatsnettoeinkommen.Name = "lblMonatsnettoeinkommen";
            this.lblMonatsnettoeinkommen.Size = new System.Drawing.Size(259, 22);
            this.lblMonatsnettoeinkommen.TabIndex = 0;
            this.lblMonatsnettoeinkommen.Text = "Monatsnettoeinkommen";
            // 
            // neSummeKindergeld
            // 
            appearance44.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.neSummeKindergeld.Appearance = appearance44;
            this.neSummeKindergeld.AutoSize = false;
            this.neSummeKindergeld.Location = new System.Drawing.Point(290, 70);
            this.neSummeKindergeld.Name = "neSummeKindergeld";
            this.neSummeKindergeld.PromptChar = ' ';
            this.neSummeKindergeld.ReadOnly = true;
            this.neSummeKindergeld.Size = new System.Drawing.Size(80, 22);
            this.neSummeKindergeld.TabIndex = 33;
            this.neSummeKindergeld.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ItemController;
            this.neSummeKindergeld.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 70);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(259, 22);
            this.label1.TabIndex = 32;
            this.label1.Text = "zzgl. Kindergeld";
            // 
            // neSummeNettoeinnahmenInklKindergeld
            // 
            appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord;
            this.neSummeNettoeinnahmenInklKindergeld.Appearance = appearance47;
            this.neSummeNettoeinnahmenInklKindergeld.AutoSize = false;
            this.neSummeNettoeinnahmenInklKindergeld.Location = new System.Drawing.Point(290, 100);
            this.neSummeNettoeinnahmenInklKindergeld.Name = "neSummeNettoeinnahmenInklKindergeld";
            this.neSummeNettoeinnahmenInklKindergeld.PromptChar = ' ';
            this.neSummeNettoeinnahmenInklKindergeld.ReadOnly = true;
            this.neSummeNettoeinnahmenInklKindergeld.Size = new System.Drawing.Size(80, 22);
            this.neSummeNettoeinnahmenInklKindergeld.TabIndex = 35;
            this.neSummeNettoeinnahmenInklKindergeld.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ItemController;
            this.neSummeNettoeinnahmenInklKindergeld.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 100);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(259, 22);
            this.label2.TabIndex = 34;
            this.label2.Text = "= Monatsnettoeinkommen inkl. Kindergeld";
            // 
            // InfoNettoKindergeld
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(388, 176);
            this.Controls.Add(this.neSummeNettoeinnahmenInklKindergeld);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.neSummeKindergeld);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.neSummeNettoeinnahmen);
            this.Controls.Add(this.lblMonatsnettoeinkommen);
            this.Name = "InfoNettoKindergeld";
            this.Text = "InfoNettokindergeld";
            this.Titel = "Monatnettoeinkommen inkl. Kindergeld";
            this.Controls.SetChildIndex(this.lblMonatsnettoeinkommen, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.neSummeNettoeinnahmen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.neSummeKindergeld, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.neSummeNettoeinnahmenInklKindergeld, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoeinnahmen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeKindergeld)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoeinnahmenInklKindergeld)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        #endregion


        private Common_UI.Components.Input.CurrencyInput neSummeNettoeinnahmen;
        private Infragistics.Win.Misc.UltraLabel lblMonatsnettoeinkommen;
        private Common_UI.Components.Input.CurrencyInput neSummeKindergeld;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neSummeNettoeinnahmenInklKindergeld;
        private Infragistics.Win.Misc.UltraLabel label2;
    }
}
