namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    partial class SituationPKV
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
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblTarifbezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.txtTarifbezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.calcErfassenKVPV_VI = new Common_UI.ButtonControls.CalcButton();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTarifbezeichnung)).BeginInit();
            this.SuspendLayout();
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(0, 28);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(188, 23);
            this.lblGesamtbeitrag.TabIndex = 27;
            this.lblGesamtbeitrag.Text = "Gesamtbeitrag pro Monat";
            // 
            // naGesamtbeitrag
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtbeitrag.Appearance = appearance10;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.Location = new System.Drawing.Point(273, 28);
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(109, 22);
            this.naGesamtbeitrag.TabIndex = 2;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextItem;
            // 
            // lblTarifbezeichnung
            // 
            this.lblTarifbezeichnung.Location = new System.Drawing.Point(0, 0);
            this.lblTarifbezeichnung.Name = "lblTarifbezeichnung";
            this.lblTarifbezeichnung.Size = new System.Drawing.Size(188, 23);
            this.lblTarifbezeichnung.TabIndex = 24;
            this.lblTarifbezeichnung.Text = "Tarifbezeichnung";
            // 
            // txtTarifbezeichnung
            // 
            this.txtTarifbezeichnung.Location = new System.Drawing.Point(229, 2);
            this.txtTarifbezeichnung.MaxLength = 12;
            this.txtTarifbezeichnung.Name = "txtTarifbezeichnung";
            this.txtTarifbezeichnung.Size = new System.Drawing.Size(153, 21);
            this.txtTarifbezeichnung.TabIndex = 1;
            this.txtTarifbezeichnung.Validated += new System.EventHandler(this.txtTarifbezeichnung_Validated);
            // 
            // calcErfassenKVPV_VI
            // 
            appearance1.BackColor = System.Drawing.Color.Blue;
            appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance1.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassenKVPV_VI.Appearance = appearance1;
            this.calcErfassenKVPV_VI.BackColorInternal = System.Drawing.Color.White;
            this.calcErfassenKVPV_VI.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.calcErfassenKVPV_VI.ForeColor = System.Drawing.Color.Blue;
            this.calcErfassenKVPV_VI.Location = new System.Drawing.Point(236, 56);
            this.calcErfassenKVPV_VI.Name = "calcErfassenKVPV_VI";
            this.calcErfassenKVPV_VI.Size = new System.Drawing.Size(146, 25);
            this.calcErfassenKVPV_VI.TabIndex = 34;
            this.calcErfassenKVPV_VI.TabStop = false;
            this.calcErfassenKVPV_VI.Tag = "calcButtonBig";
            this.calcErfassenKVPV_VI.Text = "Erfassen";
            this.calcErfassenKVPV_VI.Click += new System.EventHandler(this.calcGesamtbeitrag_Click);
            // 
            // SituationPKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.calcErfassenKVPV_VI);
            this.Controls.Add(this.txtTarifbezeichnung);
            this.Controls.Add(this.lblGesamtbeitrag);
            this.Controls.Add(this.naGesamtbeitrag);
            this.Controls.Add(this.lblTarifbezeichnung);
            this.Name = "SituationPKV";
            this.Size = new System.Drawing.Size(385, 87);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTarifbezeichnung)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        protected Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
        protected Common_UI.Components.Input.CurrencyInput naGesamtbeitrag;
        protected Infragistics.Win.Misc.UltraLabel lblTarifbezeichnung;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtTarifbezeichnung;
        public Common_UI.ButtonControls.CalcButton calcErfassenKVPV_VI;
    }
}
