/*
 * Edits the employer subsidy settings of a UKR scenario: a percentage of salary conversion, a
 * fixed amount and a flag for passing on the employer's social insurance saving. The constructor
 * copies the three current values from the scenario's BAVAGDaten and then lets fillGUI load them
 * into the controls. When either numeric field is validated or the checkbox changes, setValue
 * writes all three control values through setAGZuschuss, and fillGUI then reloads the controls
 * from BAVAGDaten. When the form closes with DialogResult Cancel, the copied values are written
 * back.
 */
using System;
using System.ComponentModel;
using Common_UI.ApplicationImplementation.Base;
using System.Windows.Forms;
using Tool_Core.UKR.Model.SzenarioDaten;
using Common_Core.Model.SzenarioDaten;

namespace Tool_UI.UKR.ApplicationFrames
{
    /// <summary>
    /// Dialog for the employer subsidy: each edit is written straight into the scenario, so cancel
    /// works by writing back the values captured at construction.
    /// </summary>
    public class ErfassungAGZuschuss : UIDetailmasken
    {
        /// <summary>
        /// Snapshot taken before fillGUI runs; only OnFormClosing reads these fields, to undo edits
        /// on cancel.
        /// </summary>
        private readonly decimal oldFixerArbeitgeberZuschussVorgabe;
        private readonly decimal oldFixerArbeitgeberZuschussVorgabeProzent;
        private readonly bool oldWeitergabe;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitergabe;
        private Common_UI.Components.Input.PercentageInput neFixerArbeitgeberZuschussVorgabeProzent;
        private Infragistics.Win.Misc.UltraLabel lblProzentualerAGZuschuss;
        private Common_UI.Components.Input.CurrencyInput neFixerArbeitgeberZuschussVorgabe;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        /// <summary>
        /// Fetched once in the constructor from szenario; fillGUI reads this object, while setValue
        /// and the cancel path write through szenario.
        /// </summary>
        Common_Core.Model.SzenarioDaten.BAVAGDaten bavagDaten;
        Tool_Core.UKR.Model.SzenarioDaten.UKRSzenario szenario;
        private Common_UI.ButtonControls.InfoButton infoButton2;
        

        public ErfassungAGZuschuss(Tool_Core.UKR.Model.SzenarioDaten.UKRSzenario szenario1)
        {
            // InitializeComponent runs first because fillGUI, and any change handler that fillGUI
            // triggers, use the controls it creates.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            this.szenario = szenario1;
            bavagDaten = szenario.getBAVAGDaten();
            this.oldFixerArbeitgeberZuschussVorgabe = bavagDaten.getFixerArbeitgeberZuschuss();
            this.oldFixerArbeitgeberZuschussVorgabeProzent = bavagDaten.getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            this.oldWeitergabe = bavagDaten.isWeitergabeAGSVErsparnis();
            // Runs after the snapshot so the controls show the same values that a cancel restores.
            fillGUI();
            

        }

        /// <summary>
        /// Reloads the controls from the scenario data, so the fields show what the model actually
        /// stored after setAGZuschuss.
        /// </summary>
        protected virtual void fillGUI()
        {
            neFixerArbeitgeberZuschussVorgabe.Value = bavagDaten.getFixerArbeitgeberZuschuss();
            neFixerArbeitgeberZuschussVorgabeProzent.Value = bavagDaten.getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            // Set last, so that if this raises CheckedChanged, setValue reads the two numeric
            // fields already loaded above rather than their earlier control values.
            chkWeitergabe.Checked = bavagDaten.isWeitergabeAGSVErsparnis();
        }


        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close because OnFormClosing reads it to decide whether to
            // restore the copied values.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            // Close leads to OnFormClosing, which sees Cancel and writes the copied values back
            // into the scenario.
            this.Close();
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any close that is not OK, including the window's close box if it leaves DialogResult
            // at Cancel, restores the snapshot, because the edits were already applied to the
            // scenario.
            if (this.DialogResult == DialogResult.Cancel)
            {
                // Argument order is percentage, fixed amount, pass-on flag; it must match the
                // order used in setValue.
                szenario.setAGZuschuss(oldFixerArbeitgeberZuschussVorgabeProzent, oldFixerArbeitgeberZuschussVorgabe, oldWeitergabe);

            }
            // Runs after any restore and for every DialogResult, so the base class's closing
            // handling still happens.
            base.OnFormClosing(e);
        }

        private void neFixerArbeitgeberZuschussVorgabeProzent_Validated(object sender, EventArgs e)
        {
            // Writes on Validated, when focus leaves the field, not on every keystroke; the refill
            // then shows the stored value.
            setValue();
            fillGUI();
        }

        private void neFixerArbeitgeberZuschuss_Validated(object sender, EventArgs e)
        {
            setValue();
            fillGUI();
        }

        private void chkWeitergabe_CheckedChanged(object sender, EventArgs e)
        {
            // The checkbox has no Validated step, so every toggle is written at once.
            setValue();
            fillGUI();
        }

        /// <summary>
        /// The casts expect the editors to hold decimal values; the percentage editor is limited to
        /// 100 with two decimals by its mask.
        /// </summary>
        private void setValue()
        {
            // All three values go in one call, so leaving one field also writes whatever the other
            // two controls show at that moment.
            szenario.setAGZuschuss((decimal)neFixerArbeitgeberZuschussVorgabeProzent.Value,
                    neFixerArbeitgeberZuschussVorgabe.Value,
                                         chkWeitergabe.Checked);
        }

        private void infoButton2_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGRAGZuschussSozialversicherungsersparnis", "Sozialversicherungsersparnis des Arbeitgebers", "Sozialversicherungsersparnis des Arbeitgebers");              
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            this.chkWeitergabe = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.neFixerArbeitgeberZuschussVorgabeProzent = new Common_UI.Components.Input.PercentageInput();
            this.lblProzentualerAGZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.neFixerArbeitgeberZuschussVorgabe = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton2 = new Common_UI.ButtonControls.InfoButton();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabeProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(516, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(115, 14);
            this.lblTitel.Text = "Arbeitgeber-Zuschuss";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(266, 164);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(153, 164);
            this.btnOk.TabIndex = 7;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // chkWeitergabe
            // 
            this.chkWeitergabe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabe.Location = new System.Drawing.Point(394, 115);
            this.chkWeitergabe.Name = "chkWeitergabe";
            this.chkWeitergabe.Size = new System.Drawing.Size(15, 22);
            this.chkWeitergabe.TabIndex = 3;
            this.chkWeitergabe.CheckedChanged += new System.EventHandler(this.chkWeitergabe_CheckedChanged);
            // 
            // neFixerArbeitgeberZuschussVorgabeProzent
            // 
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Appearance = appearance18;
            this.neFixerArbeitgeberZuschussVorgabeProzent.AutoSize = false;
            this.neFixerArbeitgeberZuschussVorgabeProzent.DataFilter = percentageDataFilter1;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Location = new System.Drawing.Point(394, 51);
            this.neFixerArbeitgeberZuschussVorgabeProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neFixerArbeitgeberZuschussVorgabeProzent.MaskInput = "nnn.nn\\%";
            this.neFixerArbeitgeberZuschussVorgabeProzent.MaxValue = 100;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Name = "neFixerArbeitgeberZuschussVorgabeProzent";
            this.neFixerArbeitgeberZuschussVorgabeProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFixerArbeitgeberZuschussVorgabeProzent.PromptChar = ' ';
            this.neFixerArbeitgeberZuschussVorgabeProzent.Size = new System.Drawing.Size(96, 22);
            this.neFixerArbeitgeberZuschussVorgabeProzent.TabIndex = 0;
            this.neFixerArbeitgeberZuschussVorgabeProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerArbeitgeberZuschussVorgabeProzent.Validated += new System.EventHandler(this.neFixerArbeitgeberZuschussVorgabeProzent_Validated);
            // 
            // lblProzentualerAGZuschuss
            // 
            this.lblProzentualerAGZuschuss.Location = new System.Drawing.Point(12, 51);
            this.lblProzentualerAGZuschuss.Name = "lblProzentualerAGZuschuss";
            this.lblProzentualerAGZuschuss.Size = new System.Drawing.Size(319, 22);
            this.lblProzentualerAGZuschuss.TabIndex = 303;
            this.lblProzentualerAGZuschuss.Text = "Arbeitgeber-Zuschuss in % der Entgeltumwandlung";
            // 
            // neFixerArbeitgeberZuschussVorgabe
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFixerArbeitgeberZuschussVorgabe.Appearance = appearance20;
            this.neFixerArbeitgeberZuschussVorgabe.AutoSize = false;
            this.neFixerArbeitgeberZuschussVorgabe.Location = new System.Drawing.Point(394, 83);
            this.neFixerArbeitgeberZuschussVorgabe.Name = "neFixerArbeitgeberZuschussVorgabe";
            this.neFixerArbeitgeberZuschussVorgabe.PromptChar = ' ';
            this.neFixerArbeitgeberZuschussVorgabe.Size = new System.Drawing.Size(96, 22);
            this.neFixerArbeitgeberZuschussVorgabe.TabIndex = 1;
            this.neFixerArbeitgeberZuschussVorgabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerArbeitgeberZuschussVorgabe.Validated += new System.EventHandler(this.neFixerArbeitgeberZuschuss_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 83);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(226, 22);
            this.label1.TabIndex = 305;
            this.label1.Text = "fixer Arbeitgeber-Zuschuss";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 115);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(352, 22);
            this.label2.TabIndex = 310;
            this.label2.Text = "Sozialversicherungsersparnis des Arbeitgebers als Zuschuss";
            // 
            // infoButton2
            // 
            appearance21.BackColor = System.Drawing.Color.Red;
            appearance21.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Appearance = appearance21;
            this.infoButton2.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton2.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Location = new System.Drawing.Point(366, 110);
            this.infoButton2.Name = "infoButton2";
            this.infoButton2.Size = new System.Drawing.Size(22, 22);
            this.infoButton2.TabIndex = 311;
            this.infoButton2.TabStop = false;
            this.infoButton2.Tag = "infoButton";
            this.infoButton2.Text = "infoButton2";
            this.infoButton2.Click += new System.EventHandler(this.infoButton2_Click);
            // 
            // ErfassungAGZuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(516, 201);
            this.Controls.Add(this.infoButton2);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.neFixerArbeitgeberZuschussVorgabe);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.chkWeitergabe);
            this.Controls.Add(this.neFixerArbeitgeberZuschussVorgabeProzent);
            this.Controls.Add(this.lblProzentualerAGZuschuss);
            this.Name = "ErfassungAGZuschuss";
            this.Titel = "Arbeitgeber-Zuschuss";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblProzentualerAGZuschuss, 0);
            this.Controls.SetChildIndex(this.neFixerArbeitgeberZuschussVorgabeProzent, 0);
            this.Controls.SetChildIndex(this.chkWeitergabe, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.neFixerArbeitgeberZuschussVorgabe, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.infoButton2, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabeProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion Vom Windows Form-Designer generierter Code
       
       
    }
}
