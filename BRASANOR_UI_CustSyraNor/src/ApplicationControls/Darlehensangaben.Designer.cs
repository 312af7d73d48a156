namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
    partial class Darlehensangaben
    {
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
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
            this.lblDarlehensbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRadiobuttons = new Infragistics.Win.Misc.UltraPanel();
            this.rdbNein = new System.Windows.Forms.RadioButton();
            this.rdbJa = new System.Windows.Forms.RadioButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.neLaufzeitDarlehen = new Common_UI.Components.Input.IntegerInput();
            this.neDarlehensBetrag = new Common_UI.Components.Input.CurrencyInput();
            this.grpAnnuitaetendarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.annuitaetendarlehen = new BRASANOR_UI_CustSyraNor.CustomControls.Darlehensangaben.Darlehen();
            this.grpFestdarlehenMitRentenversicherung = new Infragistics.Win.Misc.UltraGroupBox();
            this.festdarlehen = new BRASANOR_UI_CustSyraNor.CustomControls.Darlehensangaben.Darlehen();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRadiobuttons.SuspendLayout();
            this.grpBerechnungsvorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neLaufzeitDarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDarlehensBetrag)).BeginInit();
            this.grpAnnuitaetendarlehen.SuspendLayout();
            this.grpFestdarlehenMitRentenversicherung.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblDarlehensbetrag
            // 
            this.lblDarlehensbetrag.Location = new System.Drawing.Point(13, 22);
            this.lblDarlehensbetrag.Name = "lblDarlehensbetrag";
            this.lblDarlehensbetrag.Size = new System.Drawing.Size(338, 20);
            this.lblDarlehensbetrag.TabIndex = 0;
            this.lblDarlehensbetrag.Text = "Darlehensbetrag";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(13, 48);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(338, 20);
            this.label3.TabIndex = 2;
            this.label3.Text = "Laufzeit";
            // 
            // pnlRadiobuttons
            // 
            this.pnlRadiobuttons.BackColor = System.Drawing.Color.Transparent;
            // 
            // pnlRadiobuttons.ClientArea
            // 
            this.pnlRadiobuttons.ClientArea.Controls.Add(this.rdbNein);
            this.pnlRadiobuttons.ClientArea.Controls.Add(this.rdbJa);
            this.pnlRadiobuttons.Location = new System.Drawing.Point(369, 74);
            this.pnlRadiobuttons.Name = "pnlRadiobuttons";
            this.pnlRadiobuttons.Size = new System.Drawing.Size(198, 25);
            this.pnlRadiobuttons.TabIndex = 6;
            this.pnlRadiobuttons.Tag = "ignore";
            // 
            // rdbNein
            // 
            this.rdbNein.Location = new System.Drawing.Point(66, 2);
            this.rdbNein.Name = "rdbNein";
            this.rdbNein.Size = new System.Drawing.Size(65, 20);
            this.rdbNein.TabIndex = 1;
            this.rdbNein.TabStop = true;
            this.rdbNein.Text = "nein";
            // 
            // rdbJa
            // 
            this.rdbJa.Location = new System.Drawing.Point(4, 2);
            this.rdbJa.Name = "rdbJa";
            this.rdbJa.Size = new System.Drawing.Size(56, 20);
            this.rdbJa.TabIndex = 0;
            this.rdbJa.TabStop = true;
            this.rdbJa.Text = "ja";
            this.rdbJa.CheckedChanged += new System.EventHandler(this.rdbJa_CheckedChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(13, 74);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(338, 17);
            this.label4.TabIndex = 5;
            this.label4.Text = "Identische Werte für Annuität und Festdarlehen?";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(415, 48);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(85, 20);
            this.label5.TabIndex = 4;
            this.label5.Text = "Jahre";
            // 
            // grpBerechnungsvorgaben
            // 
            this.grpBerechnungsvorgaben.Controls.Add(this.label5);
            this.grpBerechnungsvorgaben.Controls.Add(this.label4);
            this.grpBerechnungsvorgaben.Controls.Add(this.pnlRadiobuttons);
            this.grpBerechnungsvorgaben.Controls.Add(this.label3);
            this.grpBerechnungsvorgaben.Controls.Add(this.neLaufzeitDarlehen);
            this.grpBerechnungsvorgaben.Controls.Add(this.neDarlehensBetrag);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblDarlehensbetrag);
            this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(9, 14);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(686, 105);
            this.grpBerechnungsvorgaben.TabIndex = 2;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
            // 
            // neLaufzeitDarlehen
            // 
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neLaufzeitDarlehen.Appearance = appearance52;
            this.neLaufzeitDarlehen.AutoSize = false;
            this.neLaufzeitDarlehen.Location = new System.Drawing.Point(369, 48);
            this.neLaufzeitDarlehen.Name = "neLaufzeitDarlehen";
            this.neLaufzeitDarlehen.PromptChar = ' ';
            this.neLaufzeitDarlehen.Size = new System.Drawing.Size(40, 22);
            this.neLaufzeitDarlehen.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neLaufzeitDarlehen.TabIndex = 3;
            this.neLaufzeitDarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neLaufzeitDarlehen.Validated += new System.EventHandler(this.neLaufzeitDarlehen_Validated);
            // 
            // neDarlehensBetrag
            // 
            appearance115.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            appearance115.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neDarlehensBetrag.Appearance = appearance115;
            this.neDarlehensBetrag.AutoSize = false;
            this.neDarlehensBetrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.neDarlehensBetrag.Location = new System.Drawing.Point(369, 22);
            this.neDarlehensBetrag.Name = "neDarlehensBetrag";
            this.neDarlehensBetrag.PromptChar = ' ';
            this.neDarlehensBetrag.Size = new System.Drawing.Size(131, 22);
            this.neDarlehensBetrag.TabIndex = 0;
            this.neDarlehensBetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.Field;
            this.neDarlehensBetrag.Tag = "inputMandatory";
            this.neDarlehensBetrag.Validated += new System.EventHandler(this.neDarlehensBetrag_Validated);
            // 
            // grpAnnuitaetendarlehen
            // 
            this.grpAnnuitaetendarlehen.Controls.Add(this.annuitaetendarlehen);
            this.grpAnnuitaetendarlehen.Location = new System.Drawing.Point(9, 125);
            this.grpAnnuitaetendarlehen.Name = "grpAnnuitaetendarlehen";
            this.grpAnnuitaetendarlehen.Size = new System.Drawing.Size(340, 207);
            this.grpAnnuitaetendarlehen.TabIndex = 5;
            this.grpAnnuitaetendarlehen.TabStop = false;
            this.grpAnnuitaetendarlehen.Text = "Annuitätendarlehen";
            // 
            // annuitaetendarlehen
            // 
            this.annuitaetendarlehen.DarlehenEditable = true;
            this.annuitaetendarlehen.DarlehensAngaben = null;
            this.annuitaetendarlehen.IstFirmenkunde = false;
            this.annuitaetendarlehen.Laufzeit = 0;
            this.annuitaetendarlehen.Location = new System.Drawing.Point(6, 19);
            this.annuitaetendarlehen.Name = "annuitaetendarlehen";
            this.annuitaetendarlehen.Size = new System.Drawing.Size(326, 181);
            this.annuitaetendarlehen.Style = null;
            this.annuitaetendarlehen.TabIndex = 6;
            // 
            // grpFestdarlehenMitRentenversicherung
            // 
            this.grpFestdarlehenMitRentenversicherung.Controls.Add(this.festdarlehen);
            this.grpFestdarlehenMitRentenversicherung.Location = new System.Drawing.Point(355, 125);
            this.grpFestdarlehenMitRentenversicherung.Name = "grpFestdarlehenMitRentenversicherung";
            this.grpFestdarlehenMitRentenversicherung.Size = new System.Drawing.Size(340, 207);
            this.grpFestdarlehenMitRentenversicherung.TabIndex = 7;
            this.grpFestdarlehenMitRentenversicherung.TabStop = false;
            this.grpFestdarlehenMitRentenversicherung.Text = "Festdarlehen mit Rentenversicherung";
            // 
            // festdarlehen
            // 
            this.festdarlehen.DarlehenEditable = true;
            this.festdarlehen.DarlehensAngaben = null;
            this.festdarlehen.IstFirmenkunde = false;
            this.festdarlehen.Laufzeit = 0;
            this.festdarlehen.Location = new System.Drawing.Point(6, 19);
            this.festdarlehen.Name = "festdarlehen";
            this.festdarlehen.Size = new System.Drawing.Size(326, 181);
            this.festdarlehen.Style = null;
            this.festdarlehen.TabIndex = 6;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(15, 335);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(680, 47);
            this.lblHinweis.TabIndex = 50;
            this.lblHinweis.Tag = "labelWarningBold";
            this.lblHinweis.Text = "Bitte füllen Sie alle blau markierten Felder aus, damit Sie mit der Beratung fort" +
                "fahren können. Für die nachfolgenden Berechnungen sind diese Angaben unerlässlic" +
                "h.";
            // 
            // Darlehensangaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpFestdarlehenMitRentenversicherung);
            this.Controls.Add(this.grpAnnuitaetendarlehen);
            this.Controls.Add(this.grpBerechnungsvorgaben);
            this.Name = "Darlehensangaben";
            this.Size = new System.Drawing.Size(704, 403);
            this.pnlRadiobuttons.ResumeLayout(false);
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neLaufzeitDarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDarlehensBetrag)).EndInit();
            this.grpAnnuitaetendarlehen.ResumeLayout(false);
            this.grpFestdarlehenMitRentenversicherung.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblDarlehensbetrag;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlRadiobuttons;
        private System.Windows.Forms.RadioButton rdbNein;
        private System.Windows.Forms.RadioButton rdbJa;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        protected Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgaben;
        protected Common_UI.Components.Input.IntegerInput neLaufzeitDarlehen;
        protected Common_UI.Components.Input.CurrencyInput neDarlehensBetrag;
        private Infragistics.Win.Misc.UltraGroupBox grpAnnuitaetendarlehen;
        private CustomControls.Darlehensangaben.Darlehen annuitaetendarlehen;
        private Infragistics.Win.Misc.UltraGroupBox grpFestdarlehenMitRentenversicherung;
        private CustomControls.Darlehensangaben.Darlehen festdarlehen;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;

    }
}
