/*
 * Shows a dialog where one percentage, neHebesatz, is editable and four read-only fields show
 * related rates. The editable value comes from the scenario's getBAVArbG(). The read-only rates
 * come from the year's Kernparameter and from the scenario. Each validated edit is written at once
 * to both getBAVArbG() and getBAVArbG2(), then fillGUI runs again so the derived
 * Unternehmenssteuersatz updates. Closing without OK writes the value captured at construction
 * back to both objects.
 */
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Tool_Core.BAVArbG.Model.SzenarioDaten;

namespace Tool_UI.BAVArbG.ApplicationFrames
{
    public class ErfassungUnternehmenssteuersatz : UIDetailmasken
	{
        /// <summary>
        /// Captured before any edit so OnFormClosing can undo the immediate writes done in
        /// neHebesatz_Validated.
        /// </summary>
        private decimal oldGewerbesteuersatz;
        private BAVArbGSzenario szenario;
        
        #region Member
        private IContainer components;
		#endregion
		#region Konstruktor
        public ErfassungUnternehmenssteuersatz()
            : base()
		{
			InitializeComponent();
			this.registerKeyEventHandler(this);
			setVisualStyle();
            // Must run before fillGUI, which reads szenario; the cast throws InvalidCastException
            // if getSzenario returns another type.
            this.szenario = (BAVArbGSzenario)this.Kunde.getSzenario();
            this.oldGewerbesteuersatz = szenario.getBAVArbG().getGewerbesteuersatz();
            this.fillGUI();
        }
		#endregion
		#region private Methoden
        public void fillGUI()
        {
            // Kernparameter are looked up by the year of the application's calculation date, not
            // by anything stored in the scenario.
            IKernparameterST kernparameter = KernparameterST.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            this.neHebesatz.Value = this.szenario.getBAVArbG().getGewerbesteuersatz();
            this.naMesszahl.Value = kernparameter.getGewerbesteuermesszahl();
            this.naKoerper.Value = kernparameter.getKoerperschaftssteuersatz();
            this.naSoli.Value = kernparameter.getSolidaritaetszuschlagSatz();
            // Read after any setter call, so it shows whatever getUnternehmenssteuersatz returns
            // for the current Gewerbesteuersatz.
            this.naUnternehmen.Value = this.szenario.getBAVArbG().getUnternehmenssteuersatz();
        }
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
       }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any close not ended through btnOk_Click, including the window's close box, restores
            // the old value.
            if (this.DialogResult != DialogResult.OK)
            {
                this.szenario.getBAVArbG().setGewerbesteuersatz(this.oldGewerbesteuersatz);
                this.szenario.getBAVArbG2().setGewerbesteuersatz(this.oldGewerbesteuersatz);
            }
            base.OnFormClosing(e);
        }


        private void neHebesatz_Validated(object sender, EventArgs e)
        {
            // Both objects always get the same value, and the reset in OnFormClosing mirrors this
            // pair.
            this.szenario.getBAVArbG().setGewerbesteuersatz((decimal)this.neHebesatz.Value);
            this.szenario.getBAVArbG2().setGewerbesteuersatz((decimal)this.neHebesatz.Value);
            this.fillGUI();
        }
        #endregion
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter6 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter7 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter8 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter9 = new Common_UI.Components.Input.PercentageDataFilter();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.naUnternehmen = new Common_UI.Components.Input.PercentageInput();
            this.naSoli = new Common_UI.Components.Input.PercentageInput();
            this.naKoerper = new Common_UI.Components.Input.PercentageInput();
            this.neHebesatz = new Common_UI.Components.Input.PercentageInput();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.naMesszahl = new Common_UI.Components.Input.PercentageInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.bindingAuswahlDurchfuehrungsweg = new System.Windows.Forms.BindingSource(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSoli)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKoerper)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHebesatz)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naMesszahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(618, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(131, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Unternehmenssteuersatz";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(326, 205);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(194, 205);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.naUnternehmen);
            this.pnlCenter.ClientArea.Controls.Add(this.naSoli);
            this.pnlCenter.ClientArea.Controls.Add(this.naKoerper);
            this.pnlCenter.ClientArea.Controls.Add(this.neHebesatz);
            this.pnlCenter.ClientArea.Controls.Add(this.ultraLabel2);
            this.pnlCenter.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlCenter.ClientArea.Controls.Add(this.naMesszahl);
            this.pnlCenter.ClientArea.Controls.Add(this.label2);
            this.pnlCenter.ClientArea.Controls.Add(this.label1);
            this.pnlCenter.ClientArea.Controls.Add(this.label3);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(618, 237);
            this.pnlCenter.TabIndex = 0;
            // 
            // naUnternehmen
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naUnternehmen.Appearance = appearance4;
            this.naUnternehmen.AutoSize = false;
            this.naUnternehmen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naUnternehmen.DataFilter = percentageDataFilter5;
            this.naUnternehmen.Location = new System.Drawing.Point(347, 151);
            this.naUnternehmen.MaskInput = "nnn.nn\\%";
            this.naUnternehmen.Name = "naUnternehmen";
            this.naUnternehmen.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naUnternehmen.PromptChar = ' ';
            this.naUnternehmen.ReadOnly = true;
            this.naUnternehmen.Size = new System.Drawing.Size(100, 22);
            this.naUnternehmen.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.naUnternehmen.TabIndex = 324;
            this.naUnternehmen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naUnternehmen.TabStop = false;
            // 
            // naSoli
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSoli.Appearance = appearance5;
            this.naSoli.AutoSize = false;
            this.naSoli.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSoli.DataFilter = percentageDataFilter6;
            this.naSoli.Location = new System.Drawing.Point(347, 125);
            this.naSoli.MaskInput = "nnn.nn\\%";
            this.naSoli.Name = "naSoli";
            this.naSoli.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naSoli.PromptChar = ' ';
            this.naSoli.ReadOnly = true;
            this.naSoli.Size = new System.Drawing.Size(100, 22);
            this.naSoli.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.naSoli.TabIndex = 323;
            this.naSoli.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSoli.TabStop = false;
            // 
            // naKoerper
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKoerper.Appearance = appearance6;
            this.naKoerper.AutoSize = false;
            this.naKoerper.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naKoerper.DataFilter = percentageDataFilter7;
            this.naKoerper.Location = new System.Drawing.Point(348, 99);
            this.naKoerper.MaskInput = "nnn.nn\\%";
            this.naKoerper.Name = "naKoerper";
            this.naKoerper.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naKoerper.PromptChar = ' ';
            this.naKoerper.ReadOnly = true;
            this.naKoerper.Size = new System.Drawing.Size(100, 22);
            this.naKoerper.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.naKoerper.TabIndex = 322;
            this.naKoerper.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKoerper.TabStop = false;
            // 
            // neHebesatz
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHebesatz.Appearance = appearance7;
            this.neHebesatz.AutoSize = false;
            this.neHebesatz.DataFilter = percentageDataFilter8;
            this.neHebesatz.Location = new System.Drawing.Point(348, 47);
            this.neHebesatz.MaskInput = "nnn.nn\\%";
            this.neHebesatz.Name = "neHebesatz";
            this.neHebesatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neHebesatz.PromptChar = ' ';
            this.neHebesatz.Size = new System.Drawing.Size(100, 22);
            this.neHebesatz.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neHebesatz.TabIndex = 321;
            this.neHebesatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHebesatz.Validated += new System.EventHandler(neHebesatz_Validated);
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(12, 151);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(329, 22);
            this.ultraLabel2.TabIndex = 320;
            this.ultraLabel2.Text = "Unternehmenssteuersatz ";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(12, 125);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(329, 22);
            this.ultraLabel1.TabIndex = 319;
            this.ultraLabel1.Text = "Solidaritätszuschlag                           ";
            // 
            // naMesszahl
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naMesszahl.Appearance = appearance8;
            this.naMesszahl.AutoSize = false;
            this.naMesszahl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naMesszahl.DataFilter = percentageDataFilter9;
            this.naMesszahl.Location = new System.Drawing.Point(348, 73);
            this.naMesszahl.MaskInput = "nnn.nn\\%";
            this.naMesszahl.Name = "naMesszahl";
            this.naMesszahl.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naMesszahl.PromptChar = ' ';
            this.naMesszahl.ReadOnly = true;
            this.naMesszahl.Size = new System.Drawing.Size(100, 22);
            this.naMesszahl.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.naMesszahl.TabIndex = 316;
            this.naMesszahl.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naMesszahl.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 73);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(329, 22);
            this.label2.TabIndex = 313;
            this.label2.Text = "Gewerbesteuermesszahl                                  ";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 99);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(329, 22);
            this.label1.TabIndex = 311;
            this.label1.Text = "Körperschaftssteuer";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(12, 47);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(329, 22);
            this.label3.TabIndex = 309;
            this.label3.Text = "Gewerbesteuerhebesatz";
            // 
            // bindingAuswahlDurchfuehrungsweg
            // 
            this.bindingAuswahlDurchfuehrungsweg.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // ErfassungUnternehmenssteuersatz
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(618, 237);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungUnternehmenssteuersatz";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Unternehmenssteuersatz";
            this.Titel = "Unternehmenssteuersatz";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naUnternehmen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSoli)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKoerper)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHebesatz)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naMesszahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).EndInit();
            this.ResumeLayout(false);

        }
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.PercentageInput naMesszahl;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        protected System.Windows.Forms.BindingSource bindingAuswahlDurchfuehrungsweg;
        private Common_UI.Components.Input.PercentageInput naUnternehmen;
        private Common_UI.Components.Input.PercentageInput naSoli;
        private Common_UI.Components.Input.PercentageInput naKoerper;
        private Common_UI.Components.Input.PercentageInput neHebesatz;
    }
}
