namespace Tool_UI.WELDEBEX.ApplicationControls
{
    partial class Einkommen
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
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraGroupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.naBeitraegeVorsorgeaufwendungen_VI = new Common_UI.Components.Input.CurrencyInput();
            this.calcErfassungVorsorgeaufwendungen_VI = new Common_UI.ButtonControls.CalcButton();
            this.ultraLabel9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGroupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
            this.naBeitraegeVorsorgeaufwendungen_PA = new Common_UI.Components.Input.CurrencyInput();
            this.calcErfassungVorsorgeaufwendungen_PA = new Common_UI.ButtonControls.CalcButton();
            this.ultraLabel11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel12 = new Infragistics.Win.Misc.UltraLabel();
            this.erfassungBasisrenteWELDEBEX_VI = new Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungBasisrenteWELDEBEX();
            this.erfassungBasisrenteWELDEBEX_PA = new Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungBasisrenteWELDEBEX();
            this.erfassungKVVI = new Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungKV();
            this.erfassungKVPA = new Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungKV();
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenVI)).BeginInit();
            this.grpEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungVI)).BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.ClientArea.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungPartner)).BeginInit();
            this.grpSozialversicherungPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenPartner)).BeginInit();
            this.grpEinkommenPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNettoeinkommen)).BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).BeginInit();
            this.ultraGroupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeVorsorgeaufwendungen_VI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox4)).BeginInit();
            this.ultraGroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeVorsorgeaufwendungen_PA)).BeginInit();
            this.SuspendLayout();
            // 
            // grpSozialversicherungVI
            // 
            this.grpSozialversicherungVI.Controls.Add(this.erfassungBasisrenteWELDEBEX_VI);
            this.grpSozialversicherungVI.Size = new System.Drawing.Size(397, 84);
            this.grpSozialversicherungVI.Text = "Altersvorsorgeaufwendungen - Interessent";
            this.grpSozialversicherungVI.Controls.SetChildIndex(this.detailmaskeSozialversicherung1, 0);
            this.grpSozialversicherungVI.Controls.SetChildIndex(this.erfassungBasisrenteWELDEBEX_VI, 0);
            // 
            // detailmaskeSozialversicherung1
            // 
            this.detailmaskeSozialversicherung1.Size = new System.Drawing.Size(386, 27);
            // 
            // pnlPartner
            // 
            // 
            // pnlPartner.ClientArea
            // 
            this.pnlPartner.ClientArea.Controls.Add(this.ultraGroupBox4);
            this.pnlPartner.ClientArea.Controls.Add(this.ultraGroupBox2);
            this.pnlPartner.Size = new System.Drawing.Size(426, 498);
            // 
            // grpSozialversicherungPartner
            // 
            this.grpSozialversicherungPartner.Controls.Add(this.erfassungBasisrenteWELDEBEX_PA);
            this.grpSozialversicherungPartner.Size = new System.Drawing.Size(397, 84);
            this.grpSozialversicherungPartner.Text = "Altersvorsorgeaufwendungen - Partner";
            this.grpSozialversicherungPartner.Controls.SetChildIndex(this.detailmaskeSozialversicherung2, 0);
            this.grpSozialversicherungPartner.Controls.SetChildIndex(this.erfassungBasisrenteWELDEBEX_PA, 0);
            // 
            // detailmaskeSozialversicherung2
            // 
            this.detailmaskeSozialversicherung2.Size = new System.Drawing.Size(387, 27);
            // 
            // grpNettoeinkommen
            // 
            this.grpNettoeinkommen.Location = new System.Drawing.Point(429, 507);
            this.grpNettoeinkommen.Visible = false;
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.erfassungKVVI);
            this.ultraGroupBox1.Location = new System.Drawing.Point(9, 222);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox1.Size = new System.Drawing.Size(397, 163);
            this.ultraGroupBox1.TabIndex = 4;
            this.ultraGroupBox1.Text = "Kranken-/Pflegeversicherung - Interessent";
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Controls.Add(this.erfassungKVPA);
            this.ultraGroupBox2.Location = new System.Drawing.Point(22, 219);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox2.Size = new System.Drawing.Size(397, 163);
            this.ultraGroupBox2.TabIndex = 6;
            this.ultraGroupBox2.Text = "Kranken-/Pflegeversicherung - Partner";
            // 
            // ultraGroupBox3
            // 
            this.ultraGroupBox3.Controls.Add(this.naBeitraegeVorsorgeaufwendungen_VI);
            this.ultraGroupBox3.Controls.Add(this.calcErfassungVorsorgeaufwendungen_VI);
            this.ultraGroupBox3.Controls.Add(this.ultraLabel9);
            this.ultraGroupBox3.Controls.Add(this.ultraLabel10);
            this.ultraGroupBox3.Location = new System.Drawing.Point(10, 391);
            this.ultraGroupBox3.Name = "ultraGroupBox3";
            this.ultraGroupBox3.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox3.Size = new System.Drawing.Size(397, 77);
            this.ultraGroupBox3.TabIndex = 5;
            this.ultraGroupBox3.Text = "sonstige Vorsorgeaufwendungen - Interessent";
            // 
            // naBeitraegeVorsorgeaufwendungen_VI
            // 
            this.naBeitraegeVorsorgeaufwendungen_VI.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitraegeVorsorgeaufwendungen_VI.Appearance = appearance1;
            this.naBeitraegeVorsorgeaufwendungen_VI.AutoSize = false;
            this.naBeitraegeVorsorgeaufwendungen_VI.Location = new System.Drawing.Point(290, 42);
            this.naBeitraegeVorsorgeaufwendungen_VI.Name = "naBeitraegeVorsorgeaufwendungen_VI";
            this.naBeitraegeVorsorgeaufwendungen_VI.PromptChar = ' ';
            this.naBeitraegeVorsorgeaufwendungen_VI.ReadOnly = true;
            this.naBeitraegeVorsorgeaufwendungen_VI.Size = new System.Drawing.Size(96, 22);
            this.naBeitraegeVorsorgeaufwendungen_VI.TabIndex = 15;
            this.naBeitraegeVorsorgeaufwendungen_VI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitraegeVorsorgeaufwendungen_VI.TabStop = false;
            // 
            // calcErfassungVorsorgeaufwendungen_VI
            // 
            appearance2.BackColor = System.Drawing.Color.Blue;
            appearance2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance2.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassungVorsorgeaufwendungen_VI.Appearance = appearance2;
            this.calcErfassungVorsorgeaufwendungen_VI.BackColorInternal = System.Drawing.Color.White;
            this.calcErfassungVorsorgeaufwendungen_VI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.calcErfassungVorsorgeaufwendungen_VI.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassungVorsorgeaufwendungen_VI.Location = new System.Drawing.Point(240, 14);
            this.calcErfassungVorsorgeaufwendungen_VI.Name = "calcErfassungVorsorgeaufwendungen_VI";
            this.calcErfassungVorsorgeaufwendungen_VI.Size = new System.Drawing.Size(146, 25);
            this.calcErfassungVorsorgeaufwendungen_VI.TabIndex = 14;
            this.calcErfassungVorsorgeaufwendungen_VI.TabStop = false;
            this.calcErfassungVorsorgeaufwendungen_VI.Tag = "calcButtonBig";
            this.calcErfassungVorsorgeaufwendungen_VI.Text = "Erfassen";
            this.calcErfassungVorsorgeaufwendungen_VI.Click += new System.EventHandler(this.calcErfassungVorsorgeaufwendungen_Click);
            // 
            // ultraLabel9
            // 
            this.ultraLabel9.Location = new System.Drawing.Point(3, 47);
            this.ultraLabel9.Name = "ultraLabel9";
            this.ultraLabel9.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel9.TabIndex = 9;
            this.ultraLabel9.Text = "Beiträge pro Jahr";
            // 
            // ultraLabel10
            // 
            this.ultraLabel10.Location = new System.Drawing.Point(3, 19);
            this.ultraLabel10.Name = "ultraLabel10";
            this.ultraLabel10.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel10.TabIndex = 8;
            this.ultraLabel10.Text = "Beitragserfassung";
            // 
            // ultraGroupBox4
            // 
            this.ultraGroupBox4.Controls.Add(this.naBeitraegeVorsorgeaufwendungen_PA);
            this.ultraGroupBox4.Controls.Add(this.calcErfassungVorsorgeaufwendungen_PA);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel11);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel12);
            this.ultraGroupBox4.Location = new System.Drawing.Point(22, 388);
            this.ultraGroupBox4.Name = "ultraGroupBox4";
            this.ultraGroupBox4.Padding = new System.Windows.Forms.Padding(3, 6, 3, 3);
            this.ultraGroupBox4.Size = new System.Drawing.Size(397, 77);
            this.ultraGroupBox4.TabIndex = 7;
            this.ultraGroupBox4.Text = "sonstige Vorsorgeaufwendungen - Partner";
            // 
            // naBeitraegeVorsorgeaufwendungen_PA
            // 
            this.naBeitraegeVorsorgeaufwendungen_PA.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitraegeVorsorgeaufwendungen_PA.Appearance = appearance3;
            this.naBeitraegeVorsorgeaufwendungen_PA.AutoSize = false;
            this.naBeitraegeVorsorgeaufwendungen_PA.Location = new System.Drawing.Point(290, 42);
            this.naBeitraegeVorsorgeaufwendungen_PA.Name = "naBeitraegeVorsorgeaufwendungen_PA";
            this.naBeitraegeVorsorgeaufwendungen_PA.PromptChar = ' ';
            this.naBeitraegeVorsorgeaufwendungen_PA.ReadOnly = true;
            this.naBeitraegeVorsorgeaufwendungen_PA.Size = new System.Drawing.Size(96, 22);
            this.naBeitraegeVorsorgeaufwendungen_PA.TabIndex = 15;
            this.naBeitraegeVorsorgeaufwendungen_PA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitraegeVorsorgeaufwendungen_PA.TabStop = false;
            // 
            // calcErfassungVorsorgeaufwendungen_PA
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassungVorsorgeaufwendungen_PA.Appearance = appearance4;
            this.calcErfassungVorsorgeaufwendungen_PA.BackColorInternal = System.Drawing.Color.White;
            this.calcErfassungVorsorgeaufwendungen_PA.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.calcErfassungVorsorgeaufwendungen_PA.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassungVorsorgeaufwendungen_PA.Location = new System.Drawing.Point(240, 14);
            this.calcErfassungVorsorgeaufwendungen_PA.Name = "calcErfassungVorsorgeaufwendungen_PA";
            this.calcErfassungVorsorgeaufwendungen_PA.Size = new System.Drawing.Size(146, 25);
            this.calcErfassungVorsorgeaufwendungen_PA.TabIndex = 14;
            this.calcErfassungVorsorgeaufwendungen_PA.TabStop = false;
            this.calcErfassungVorsorgeaufwendungen_PA.Tag = "calcButtonBig";
            this.calcErfassungVorsorgeaufwendungen_PA.Text = "Erfassen";
            this.calcErfassungVorsorgeaufwendungen_PA.Click += new System.EventHandler(this.calcErfassungVorsorgeaufwendungen_PA_Click);
            // 
            // ultraLabel11
            // 
            this.ultraLabel11.Location = new System.Drawing.Point(3, 47);
            this.ultraLabel11.Name = "ultraLabel11";
            this.ultraLabel11.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel11.TabIndex = 9;
            this.ultraLabel11.Text = "Beiträge pro Jahr";
            // 
            // ultraLabel12
            // 
            this.ultraLabel12.Location = new System.Drawing.Point(3, 19);
            this.ultraLabel12.Name = "ultraLabel12";
            this.ultraLabel12.Size = new System.Drawing.Size(245, 22);
            this.ultraLabel12.TabIndex = 8;
            this.ultraLabel12.Text = "Beitragserfassung";
            // 
            // erfassungBasisrenteWELDEBEX_VI
            // 
            this.erfassungBasisrenteWELDEBEX_VI.Location = new System.Drawing.Point(6, 51);
            this.erfassungBasisrenteWELDEBEX_VI.Name = "erfassungBasisrenteWELDEBEX_VI";
            this.erfassungBasisrenteWELDEBEX_VI.Size = new System.Drawing.Size(380, 26);
            this.erfassungBasisrenteWELDEBEX_VI.Style = null;
            this.erfassungBasisrenteWELDEBEX_VI.TabIndex = 6;
            // 
            // erfassungBasisrenteWELDEBEX_PA
            // 
            this.erfassungBasisrenteWELDEBEX_PA.Location = new System.Drawing.Point(6, 51);
            this.erfassungBasisrenteWELDEBEX_PA.Name = "erfassungBasisrenteWELDEBEX_PA";
            this.erfassungBasisrenteWELDEBEX_PA.Size = new System.Drawing.Size(380, 26);
            this.erfassungBasisrenteWELDEBEX_PA.Style = null;
            this.erfassungBasisrenteWELDEBEX_PA.TabIndex = 15;
            // 
            // erfassungKVVI
            // 
            this.erfassungKVVI.Location = new System.Drawing.Point(4, 19);
            this.erfassungKVVI.Name = "erfassungKVVI";
            this.erfassungKVVI.Size = new System.Drawing.Size(387, 138);
            this.erfassungKVVI.Style = null;
            this.erfassungKVVI.TabIndex = 6;
            // 
            // erfassungKVPA
            // 
            this.erfassungKVPA.Location = new System.Drawing.Point(2, 19);
            this.erfassungKVPA.Name = "erfassungKVPA";
            this.erfassungKVPA.Size = new System.Drawing.Size(390, 138);
            this.erfassungKVPA.Style = null;
            this.erfassungKVPA.TabIndex = 7;
            // 
            // Einkommen
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGroupBox3);
            this.Controls.Add(this.ultraGroupBox1);
            this.Name = "Einkommen";
            this.Controls.SetChildIndex(this.pnlPartner, 0);
            this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex(this.ultraGroupBox1, 0);
            this.Controls.SetChildIndex(this.ultraGroupBox3, 0);
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenVI)).EndInit();
            this.grpEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungVI)).EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ClientArea.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpSozialversicherungPartner)).EndInit();
            this.grpSozialversicherungPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpEinkommenPartner)).EndInit();
            this.grpEinkommenPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNettoeinkommen)).EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).EndInit();
            this.ultraGroupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeVorsorgeaufwendungen_VI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox4)).EndInit();
            this.ultraGroupBox4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitraegeVorsorgeaufwendungen_PA)).EndInit();
            this.ResumeLayout(false);

        }

        private Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungBasisrenteWELDEBEX erfassungBasisrenteWELDEBEX_VI;
        private Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungBasisrenteWELDEBEX erfassungBasisrenteWELDEBEX_PA;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox3;
        private Common_UI.Components.Input.CurrencyInput naBeitraegeVorsorgeaufwendungen_VI;
        public Common_UI.ButtonControls.CalcButton calcErfassungVorsorgeaufwendungen_VI;
        private Infragistics.Win.Misc.UltraLabel ultraLabel9;
        private Infragistics.Win.Misc.UltraLabel ultraLabel10;
        protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox4;
        private Common_UI.Components.Input.CurrencyInput naBeitraegeVorsorgeaufwendungen_PA;
        public Common_UI.ButtonControls.CalcButton calcErfassungVorsorgeaufwendungen_PA;
        private Infragistics.Win.Misc.UltraLabel ultraLabel11;
        private Infragistics.Win.Misc.UltraLabel ultraLabel12;
        private Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungKV erfassungKVVI;
        private Tool_UI.WELDEBEX.CustomControls.Einkommen.ErfassungKV erfassungKVPA;
    }
}
