using Common_UI.Components.Input;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;

namespace Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen
{
    partial class SituationPKV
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
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragPV = new Common_UI.Components.Input.CurrencyInput();
            this.infoGesamtbeitrag = new Common_UI.ButtonControls.InfoButton();
            this.calcGesamtbeitrag = new Common_UI.ButtonControls.CalcButton();
            this.lblTagegelderZusatzversicherung = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragTagegelder = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitragKVPV = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragKV = new Common_UI.Components.Input.CurrencyInput();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblTarifbezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.txtTarifbezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragTagegelder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTarifbezeichnung)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 80);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(249, 23);
            this.label1.TabIndex = 35;
            this.label1.Text = "Beitrag Pflegeversicherung pro Monat";
            // 
            // naBeitragPV
            // 
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragPV.Appearance = appearance35;
            this.naBeitragPV.AutoSize = false;
            this.naBeitragPV.Location = new System.Drawing.Point(273, 80);
            this.naBeitragPV.Name = "naBeitragPV";
            this.naBeitragPV.PromptChar = ' ';
            this.naBeitragPV.ReadOnly = true;
            this.naBeitragPV.Size = new System.Drawing.Size(109, 22);
            this.naBeitragPV.TabIndex = 4;
            this.naBeitragPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // infoGesamtbeitrag
            // 
            this.infoGesamtbeitrag.BackColor = System.Drawing.Color.Red;
            this.infoGesamtbeitrag.ForeColor = System.Drawing.Color.Red;
            this.infoGesamtbeitrag.Location = new System.Drawing.Point(248, 28);
            this.infoGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.infoGesamtbeitrag.Name = "infoGesamtbeitrag";
            this.infoGesamtbeitrag.Size = new System.Drawing.Size(22, 22);
            this.infoGesamtbeitrag.TabIndex = 33;
            this.infoGesamtbeitrag.TabStop = false;
            this.infoGesamtbeitrag.Tag = "infoButton";
            this.infoGesamtbeitrag.Click += new System.EventHandler(this.infoGesamtbeitrag_Click);
            // 
            // calcGesamtbeitrag
            // 
            this.calcGesamtbeitrag.BackColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.ForeColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.Location = new System.Drawing.Point(226, 28);
            this.calcGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.calcGesamtbeitrag.Name = "calcGesamtbeitrag";
            this.calcGesamtbeitrag.Size = new System.Drawing.Size(22, 22);
            this.calcGesamtbeitrag.TabIndex = 32;
            this.calcGesamtbeitrag.TabStop = false;
            this.calcGesamtbeitrag.Tag = "calcButton";
            this.calcGesamtbeitrag.Click += new System.EventHandler(this.calcGesamtbeitrag_Click);
            // 
            // lblTagegelderZusatzversicherung
            // 
            this.lblTagegelderZusatzversicherung.Location = new System.Drawing.Point(0, 106);
            this.lblTagegelderZusatzversicherung.Name = "lblTagegelderZusatzversicherung";
            this.lblTagegelderZusatzversicherung.Size = new System.Drawing.Size(249, 23);
            this.lblTagegelderZusatzversicherung.TabIndex = 31;
            this.lblTagegelderZusatzversicherung.Text = "Beitrag Tagegelder pro Monat";
            // 
            // naBeitragTagegelder
            // 
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragTagegelder.Appearance = appearance36;
            this.naBeitragTagegelder.AutoSize = false;
            this.naBeitragTagegelder.Location = new System.Drawing.Point(273, 106);
            this.naBeitragTagegelder.Name = "naBeitragTagegelder";
            this.naBeitragTagegelder.PromptChar = ' ';
            this.naBeitragTagegelder.ReadOnly = true;
            this.naBeitragTagegelder.Size = new System.Drawing.Size(109, 22);
            this.naBeitragTagegelder.TabIndex = 5;
            this.naBeitragTagegelder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblBeitragKVPV
            // 
            this.lblBeitragKVPV.Location = new System.Drawing.Point(0, 54);
            this.lblBeitragKVPV.Name = "lblBeitragKVPV";
            this.lblBeitragKVPV.Size = new System.Drawing.Size(249, 23);
            this.lblBeitragKVPV.TabIndex = 29;
            this.lblBeitragKVPV.Text = "Beitrag Krankenversicherung pro Monat";
            // 
            // naBeitragKV
            // 
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragKV.Appearance = appearance37;
            this.naBeitragKV.AutoSize = false;
            this.naBeitragKV.Location = new System.Drawing.Point(273, 54);
            this.naBeitragKV.Name = "naBeitragKV";
            this.naBeitragKV.PromptChar = ' ';
            this.naBeitragKV.ReadOnly = true;
            this.naBeitragKV.Size = new System.Drawing.Size(109, 22);
            this.naBeitragKV.TabIndex = 3;
            this.naBeitragKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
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
            appearance38.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitrag.Appearance = appearance38;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.Location = new System.Drawing.Point(273, 28);
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(109, 22);
            this.naGesamtbeitrag.TabIndex = 2;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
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
            // SituationPKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.txtTarifbezeichnung);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.naBeitragPV);
            this.Controls.Add(this.infoGesamtbeitrag);
            this.Controls.Add(this.calcGesamtbeitrag);
            this.Controls.Add(this.lblTagegelderZusatzversicherung);
            this.Controls.Add(this.naBeitragTagegelder);
            this.Controls.Add(this.lblBeitragKVPV);
            this.Controls.Add(this.naBeitragKV);
            this.Controls.Add(this.lblGesamtbeitrag);
            this.Controls.Add(this.naGesamtbeitrag);
            this.Controls.Add(this.lblTarifbezeichnung);
            this.Name = "SituationPKV";
            this.Size = new System.Drawing.Size(385, 131);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragTagegelder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTarifbezeichnung)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        protected global::Infragistics.Win.Misc.UltraLabel label1;
        protected CurrencyInput naBeitragPV;
        protected global::Common_UI.ButtonControls.InfoButton infoGesamtbeitrag;
        protected global::Common_UI.ButtonControls.CalcButton calcGesamtbeitrag;
        protected global::Infragistics.Win.Misc.UltraLabel lblTagegelderZusatzversicherung;
        protected CurrencyInput naBeitragTagegelder;
        protected global::Infragistics.Win.Misc.UltraLabel lblBeitragKVPV;
        protected CurrencyInput naBeitragKV;
        protected global::Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
        protected CurrencyInput naGesamtbeitrag;
        protected global::Infragistics.Win.Misc.UltraLabel lblTarifbezeichnung;
        protected UltraTextEditor txtTarifbezeichnung;

    }
}
