namespace Tool_UI.RALNODOR.CustomControls
{
    partial class UCAktuellesEinkommen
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
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            this.btnCalcNettogehalt = new Common_UI.ButtonControls.CalcButton();
            this.rdbNettolohnBerechnen = new System.Windows.Forms.RadioButton();
            this.rdbNettolohnBekannt = new System.Windows.Forms.RadioButton();
            this.neNettogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neArbeitseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.lblTextArbeitseinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.pnlNettogehalt = new Infragistics.Win.Misc.UltraPanel();
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehalt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitseinkommen)).BeginInit();
            this.pnlNettogehalt.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnCalcNettogehalt
            // 
            this.btnCalcNettogehalt.BackColor = System.Drawing.Color.Blue;
            this.btnCalcNettogehalt.ForeColor = System.Drawing.Color.Blue;
            this.btnCalcNettogehalt.Location = new System.Drawing.Point(231, 27);
            this.btnCalcNettogehalt.Name = "btnCalcNettogehalt";
            this.btnCalcNettogehalt.Size = new System.Drawing.Size(22, 22);
            this.btnCalcNettogehalt.TabIndex = 304;
            this.btnCalcNettogehalt.TabStop = false;
            this.btnCalcNettogehalt.Tag = "calcButton";
            this.btnCalcNettogehalt.Click += new System.EventHandler(this.btnCalcNettogehalt_Click);
            // 
            // rdbNettolohnBerechnen
            // 
            this.rdbNettolohnBerechnen.Location = new System.Drawing.Point(291, 1);
            this.rdbNettolohnBerechnen.Name = "rdbNettolohnBerechnen";
            this.rdbNettolohnBerechnen.Size = new System.Drawing.Size(84, 22);
            this.rdbNettolohnBerechnen.TabIndex = 2;
            this.rdbNettolohnBerechnen.Text = "berechnen";
            // 
            // rdbNettolohnBekannt
            // 
            this.rdbNettolohnBekannt.Checked = true;
            this.rdbNettolohnBekannt.Location = new System.Drawing.Point(210, 0);
            this.rdbNettolohnBekannt.Name = "rdbNettolohnBekannt";
            this.rdbNettolohnBekannt.Size = new System.Drawing.Size(69, 22);
            this.rdbNettolohnBekannt.TabIndex = 1;
            this.rdbNettolohnBekannt.TabStop = true;
            this.rdbNettolohnBekannt.Text = "bekannt";
            this.rdbNettolohnBekannt.CheckedChanged += new System.EventHandler(this.rdbNettolohnBekannt_CheckedChanged);
            // 
            // neNettogehalt
            // 
            appearance66.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNettogehalt.Appearance = appearance66;
            this.neNettogehalt.AutoSize = false;
            this.neNettogehalt.Location = new System.Drawing.Point(259, 27);
            this.neNettogehalt.Name = "neNettogehalt";
            this.neNettogehalt.PromptChar = ' ';
            this.neNettogehalt.ReadOnly = true;
            this.neNettogehalt.Size = new System.Drawing.Size(115, 22);
            this.neNettogehalt.TabIndex = 3;
            this.neNettogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ActiveControl;
            this.neNettogehalt.TabStop = false;
            this.neNettogehalt.Validated += new System.EventHandler(this.neNettoeinkommenAktuellesJahr_Validated);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 26);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(204, 22);
            this.label2.TabIndex = 300;
            this.label2.Text = "Nettogehalt pro Monat";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(204, 22);
            this.label1.TabIndex = 299;
            this.label1.Text = "Vorgabe des Nettogehalts";
            // 
            // neArbeitseinkommen
            // 
            appearance67.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neArbeitseinkommen.Appearance = appearance67;
            this.neArbeitseinkommen.AutoSize = false;
            this.neArbeitseinkommen.Location = new System.Drawing.Point(259, 0);
            this.neArbeitseinkommen.Name = "neArbeitseinkommen";
            this.neArbeitseinkommen.PromptChar = ' ';
            this.neArbeitseinkommen.Size = new System.Drawing.Size(115, 22);
            this.neArbeitseinkommen.TabIndex = 0;
            this.neArbeitseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ActiveControl;
            this.neArbeitseinkommen.Validated += new System.EventHandler(this.neArbeitseinkommen_Validated);
            // 
            // lblTextArbeitseinkommen
            // 
            this.lblTextArbeitseinkommen.Location = new System.Drawing.Point(0, 0);
            this.lblTextArbeitseinkommen.Name = "lblTextArbeitseinkommen";
            this.lblTextArbeitseinkommen.Size = new System.Drawing.Size(264, 22);
            this.lblTextArbeitseinkommen.TabIndex = 297;
            this.lblTextArbeitseinkommen.Text = "<TextArbeitseinkommen_{VI/PA}> p.M.";
            // 
            // pnlNettogehalt
            // 
            this.pnlNettogehalt.ClientArea.Controls.Add(this.label1);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.label2);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.btnCalcNettogehalt);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.neNettogehalt);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.rdbNettolohnBerechnen);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.rdbNettolohnBekannt);
            this.pnlNettogehalt.Location = new System.Drawing.Point(0, 26);
            this.pnlNettogehalt.Name = "pnlNettogehalt";
            this.pnlNettogehalt.Size = new System.Drawing.Size(383, 53);
            this.pnlNettogehalt.TabIndex = 1;
            // 
            // UCAktuellesEinkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlNettogehalt);
            this.Controls.Add(this.neArbeitseinkommen);
            this.Controls.Add(this.lblTextArbeitseinkommen);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "UCAktuellesEinkommen";
            this.Size = new System.Drawing.Size(386, 79);
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehalt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitseinkommen)).EndInit();
            this.pnlNettogehalt.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.RadioButton rdbNettolohnBerechnen;
        private System.Windows.Forms.RadioButton rdbNettolohnBekannt;
        public Common_UI.Components.Input.CurrencyInput neNettogehalt;
        public Infragistics.Win.Misc.UltraLabel lblTextArbeitseinkommen;
        private Infragistics.Win.Misc.UltraPanel pnlNettogehalt;
        private Common_UI.ButtonControls.CalcButton  btnCalcNettogehalt;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neArbeitseinkommen;


    }
}
