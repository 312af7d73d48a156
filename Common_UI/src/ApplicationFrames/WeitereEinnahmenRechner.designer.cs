namespace Common_UI.ApplicationFrames
{
    using Common_UI.ApplicationImplementation.Base;
    using Infragistics.Win;
    using System;
    using System.CodeDom.Compiler;
    using System.Windows.Forms;

    public partial class WeitereEinnahmenRechner : UIDetailmasken
    {
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpSonstigeAngaben;
        private Common_UI.Components.Input.PercentageInput neSteuerpflichtigerAnteil;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraGroupBox brpBerechneBruttogehaltProJahr;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.DecimalInput neAnzahlMonate;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neWeitereEinnahmenProJahr;
        private Common_UI.Components.Input.CurrencyInput neWeitereEinnahmenProMonat;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }


        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.brpBerechneBruttogehaltProJahr = new Infragistics.Win.Misc.UltraGroupBox();
            this.neWeitereEinnahmenProJahr = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neAnzahlMonate = new Common_UI.Components.Input.DecimalInput();
            this.neWeitereEinnahmenProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.grpSonstigeAngaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSteuerpflichtigerAnteil = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            this.brpBerechneBruttogehaltProJahr.SuspendLayout();
            this.neWeitereEinnahmenProJahr.BeginInit();
            this.neAnzahlMonate.BeginInit();
            this.neWeitereEinnahmenProMonat.BeginInit();
            this.grpSonstigeAngaben.SuspendLayout();
            base.SuspendLayout();
            this.pnlHeader.Size = new System.Drawing.Size(0x150, 0x20);
            this.lblTitel.Size = new System.Drawing.Size(0x59, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "weitere Einkünfte";
            this.btnAbbrechen.Appearance.BorderColor =System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnAbbrechen.Location = new System.Drawing.Point(0xb7, 220);
            this.btnAbbrechen.TabIndex = 4;
            this.btnAbbrechen.Click +=new EventHandler(this.btnAbbrechen_Click_1);
            this.btnOk.Appearance.BorderColor =System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnOk.HotTrackAppearance.BackColor= System.Drawing.Color.FromArgb(200, 0xd6, 0xe1);
            this.btnOk.Location = new System.Drawing.Point(0x31, 220);
            this.btnOk.TabIndex = 3;
            this.btnOk.Click +=new EventHandler(this.btnOk_Click_1);
            this.pnlCenter.ClientArea.Controls.Add(this.brpBerechneBruttogehaltProJahr);
            this.pnlCenter.ClientArea.Controls.Add(this.grpSonstigeAngaben);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(0x150, 0x100);
            this.pnlCenter.TabIndex = 0;
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neWeitereEinnahmenProJahr);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label3);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label2);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neAnzahlMonate);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neWeitereEinnahmenProMonat);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label1);
            this.brpBerechneBruttogehaltProJahr.Location = new System.Drawing.Point(12, 0x27);
            this.brpBerechneBruttogehaltProJahr.Name = "brpBerechneBruttogehaltProJahr";
            this.brpBerechneBruttogehaltProJahr.Size = new System.Drawing.Size(0x138, 0x6b);
            this.brpBerechneBruttogehaltProJahr.TabIndex = 0;
            this.brpBerechneBruttogehaltProJahr.TabStop = false;
            this.brpBerechneBruttogehaltProJahr.Text = "Berechnung weitere Einkünfte";
            this.neWeitereEinnahmenProJahr.Anchor =System.Windows.Forms.AnchorStyles.Top | AnchorStyles.Right;
            appearance1.TextTrimming = TextTrimming.None;
            this.neWeitereEinnahmenProJahr.Appearance = appearance1;
            this.neWeitereEinnahmenProJahr.AutoSize = false;
            this.neWeitereEinnahmenProJahr.Location = new System.Drawing.Point(0xbb, 0x4a);
            this.neWeitereEinnahmenProJahr.Name = "neWeitereEinnahmenProJahr";
            this.neWeitereEinnahmenProJahr.PromptChar = ' ';
            this.neWeitereEinnahmenProJahr.ReadOnly = true;
            this.neWeitereEinnahmenProJahr.Size = new System.Drawing.Size(0x70, 0x16);
            this.neWeitereEinnahmenProJahr.TabIndex = 2;
            this.neWeitereEinnahmenProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neWeitereEinnahmenProJahr.TabStop = false;
            this.label3.Location = new System.Drawing.Point(7, 0x4a);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(0xb1, 0x16);
            this.label3.TabIndex = 4;
            this.label3.Text = "weitere Einkünfte pro Jahr";
            this.label2.Location = new System.Drawing.Point(7, 0x30);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(0xb1, 0x16);
            this.label2.TabIndex = 2;
            this.label2.Text = "Anzahl Bezugsmonate";
            this.neAnzahlMonate.Anchor =System.Windows.Forms.AnchorStyles.Top | AnchorStyles.Right;
            appearance4.TextTrimming = TextTrimming.None;
            this.neAnzahlMonate.Appearance = appearance4;
            this.neAnzahlMonate.AutoSize = false;
            this.neAnzahlMonate.Location = new System.Drawing.Point(0xea, 0x30);
            this.neAnzahlMonate.MaskInput = "nn.n";
            this.neAnzahlMonate.MaxValue = 15;
            this.neAnzahlMonate.MinValue = 1;
            this.neAnzahlMonate.Name = "neAnzahlMonate";
            this.neAnzahlMonate.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAnzahlMonate.PromptChar = ' ';
            this.neAnzahlMonate.Size = new System.Drawing.Size(0x41, 0x16);
            this.neAnzahlMonate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neAnzahlMonate.SpinIncrement = new decimal(new int[] { 5, 0, 0, 0x10000 });
            this.neAnzahlMonate.TabIndex = 1;
            this.neAnzahlMonate.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnzahlMonate.ValueChanged +=new EventHandler(this.neAnzahlMonate_TextChanged);
            this.neAnzahlMonate.Validated +=new EventHandler(this.neAnzahlMonate_TextChanged);
            this.neWeitereEinnahmenProMonat.Anchor =System.Windows.Forms.AnchorStyles.Top | AnchorStyles.Right;
            appearance5.TextTrimming = TextTrimming.None;
            this.neWeitereEinnahmenProMonat.Appearance = appearance5;
            this.neWeitereEinnahmenProMonat.AutoSize = false;
            this.neWeitereEinnahmenProMonat.Location = new System.Drawing.Point(0xbb, 0x16);
            this.neWeitereEinnahmenProMonat.Name = "neWeitereEinnahmenProMonat";
            this.neWeitereEinnahmenProMonat.PromptChar = ' ';
            this.neWeitereEinnahmenProMonat.Size = new System.Drawing.Size(0x70, 0x16);
            this.neWeitereEinnahmenProMonat.TabIndex = 0;
            this.neWeitereEinnahmenProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neWeitereEinnahmenProMonat.Validated +=new EventHandler(this.neWeitereEinnahmenProMonat_Validated);
            this.label1.Location = new System.Drawing.Point(7, 0x16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(0xb1, 0x16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Einkünfte pro Monat";
            this.grpSonstigeAngaben.Controls.Add(this.neSteuerpflichtigerAnteil);
            this.grpSonstigeAngaben.Controls.Add(this.label4);
            this.grpSonstigeAngaben.Location = new System.Drawing.Point(12, 0x95);
            this.grpSonstigeAngaben.Name = "grpSonstigeAngaben";
            this.grpSonstigeAngaben.Size = new System.Drawing.Size(0x138, 0x30);
            this.grpSonstigeAngaben.TabIndex = 1;
            this.grpSonstigeAngaben.TabStop = false;
            this.grpSonstigeAngaben.Text = "Steuerbelastung";
            this.neSteuerpflichtigerAnteil.Anchor =System.Windows.Forms.AnchorStyles.Top | AnchorStyles.Right;
            this.neSteuerpflichtigerAnteil.Location = new System.Drawing.Point(0xbb, 0x12);
            this.neSteuerpflichtigerAnteil.Margin = new Padding(0);
            this.neSteuerpflichtigerAnteil.MaskInput = "nnn.nnnn\\%";
            this.neSteuerpflichtigerAnteil.MaxValue = 100;
            this.neSteuerpflichtigerAnteil.MinValue = int.MinValue;
            this.neSteuerpflichtigerAnteil.Name = "neSteuerpflichtigerAnteil";
            this.neSteuerpflichtigerAnteil.ReadOnly = false;
            this.neSteuerpflichtigerAnteil.Size = new System.Drawing.Size(0x70, 0x16);
            this.neSteuerpflichtigerAnteil.TabIndex = 2;
            this.neSteuerpflichtigerAnteil.Value = 0M;
            this.neSteuerpflichtigerAnteil.Validated +=new EventHandler(this.neSteuerpflichtigerAnteil_Validated);
            this.label4.Location = new System.Drawing.Point(7, 0x12);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(0xb1, 0x16);
            this.label4.TabIndex = 0;
            this.label4.Text = "Steuerpflichtiger Anteil";
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(0x150, 0x100);
            base.Controls.Add(this.pnlCenter);
            base.Name = "WeitereEinnahmenRechner";
            this.Text = "Erfassung Einkommen";
            this.Titel = "weitere Einkünfte";
            base.Controls.SetChildIndex(this.pnlCenter, 0);
            base.Controls.SetChildIndex(this.pnlHeader, 0);
            base.Controls.SetChildIndex(this.btnAbbrechen, 0);
            base.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlCenter.ResumeLayout(false);
            this.brpBerechneBruttogehaltProJahr.ResumeLayout(false);
            this.neWeitereEinnahmenProJahr.EndInit();
            this.neAnzahlMonate.EndInit();
            this.neWeitereEinnahmenProMonat.EndInit();
            this.grpSonstigeAngaben.ResumeLayout(false);
            base.ResumeLayout(false);
        }
    }
}
