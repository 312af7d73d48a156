/*
 * A dialog for today's marginal tax rate that either computes the rate from a known taxable income
 * or takes a rate typed in by hand. The constructor keeps copies of the customer's income data and
 * the scenario's income data. The radio buttons and input fields then write straight into the live
 * model, and each of them calls fillGUI to redraw the controls from that model. Closing with
 * anything other than OK writes the copies back. The updating flag stops the control events that
 * fillGUI itself raises from writing back into the model.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Core.Util;
using Common_Base_Calc.Util;
using Common_UI.Components.Input;

namespace Tool_UI.BRASANOR.ApplicationFrames
{
    /// <summary>
    /// Dialog zur Berechnung des Grenzsteuersatzes heute
    /// </summary>
    public class SteuersatzHeuteRechner : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary>
        /// True while fillGUI is setting control values. Handlers fired by those settings return at
        /// once instead of changing the model and calling fillGUI again.
        /// </summary>
        private bool updating;
        private readonly decimal grenzsteuersatzHeuteUeberschrieben;
        /// <summary>
        /// A separate Betrag filled field by field. It keeps the opening values even after
        /// checkStatus sets the amount on the live object to 0.
        /// </summary>
        private readonly Betrag zuVersteuerndesEinkommenBekannteHoehe_Alt = new Betrag();
        private readonly bool istZuVersteuerndesEinkommenBekannt_Alt;
        private readonly BRASANORSzenario szenario;
        /// <summary>
        /// Restoring on close reads only the compute flag and the three overridden rate values from
        /// this clone.
        /// </summary>
        private BRASANOREinkommensdaten einkommensdaten_Alt;
        private IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpSteuersatzHeute;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel pnlRadiobuttons;
        private RadioButton rdbNein;
        private RadioButton rdbJa;
        private Infragistics.Win.Misc.UltraLabel label3;
        private CurrencyInput neZuVersteuerndesEinkommen;
        private PercentageInput neSteuersatzHeute;
        private Infragistics.Win.Misc.UltraLabel label4;

        /// <summary>
        /// Dialog zur Berechnung des Grenzsteuersatzes heute
        /// </summary>
        public SteuersatzHeuteRechner()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            setVisualStyle();

            this.registerKeyEventHandler(this);

            // The cast throws an InvalidCastException if the scenario is of any other type.
            szenario = (BRASANORSzenario) Kunde.getSzenario();

            zuVersteuerndesEinkommenBekannteHoehe_Alt.setBetragswert(Kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().getBetragswert());
            zuVersteuerndesEinkommenBekannteHoehe_Alt.setEndeJahr(Kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().getEndeJahr());
            zuVersteuerndesEinkommenBekannteHoehe_Alt.setStartJahr(Kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().getStartJahr());

            grenzsteuersatzHeuteUeberschrieben = szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
            istZuVersteuerndesEinkommenBekannt_Alt = Kunde.getSteuerdatenAllgemein().isZuVersteuerndesEinkommenBekannt();

            // A clone is taken because the live object is edited while the dialog is open.
            einkommensdaten_Alt = (BRASANOREinkommensdaten) szenario.getBRASANOREinkommensdaten().Clone();

            fillGUI();
        }

        /// <summary>
        /// Füllt die GUI
        /// </summary>
        public void fillGUI()
        {
            if (updating)
                return;

            updating = true;

            neZuVersteuerndesEinkommen.Value = Kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().getBetragswert();
            // In compute mode, the rate comes from SteuerUtil and is read-only, and the income
            // field can be edited. In the other mode the stored override is shown and can be
            // edited, and the income field is locked. Setting the radio buttons here raises
            // CheckedChanged, but checkStatus returns because updating is already true.
            if (szenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen())
            {
                var steuersatz = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
                neSteuersatzHeute.Value = steuersatz;
                neSteuersatzHeute.ReadOnly = true;
                neSteuersatzHeute.TabStop = false;
                neZuVersteuerndesEinkommen.ReadOnly = false;
                neZuVersteuerndesEinkommen.TabStop = true;
                rdbJa.Checked = true;
                rdbNein.Checked = false;
            }
            else
            {
                neSteuersatzHeute.Value = szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
                neSteuersatzHeute.ReadOnly = false;
                neSteuersatzHeute.TabStop = true;
                neZuVersteuerndesEinkommen.ReadOnly = true;
                neZuVersteuerndesEinkommen.TabStop = false;
                rdbJa.Checked = false;
                rdbNein.Checked = true;
            }

            updating = false;
        }

        private void rdbJa_CheckedChanged(object sender, EventArgs e)
        {
            checkStatus();
        }

        private void checkStatus()
        {
            if (updating)
                return;
      
            // The model changes only when exactly one of the two radio buttons is checked. Any
            // other combination just redraws the controls.
            if (rdbJa.Checked && !rdbNein.Checked)
            {
                szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteBerechnen(true);
                Kunde.getSteuerdatenAllgemein().setZuVersteuerndesEinkommenBekannt(true);
            }
            else if (!rdbJa.Checked && rdbNein.Checked)
            {
                szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteBerechnen(false);
                Kunde.getSteuerdatenAllgemein().setZuVersteuerndesEinkommenBekannt(false);
                // Choosing "nein" marks the income as unknown and sets the amount on the existing
                // object to 0.
                Kunde.getSteuerdatenAllgemein().getZuVersteuerndesEinkommenBekannteHoehe().setBetragswert(0);
            }

            fillGUI();
        }

        private void rdbNein_CheckedChanged(object sender, EventArgs e)
        {
        }

        private void neZuVersteuerndesEinkommen_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // Negative input is stored as 0. For example, -500 becomes 0.
            decimal wert = neZuVersteuerndesEinkommen.Value;
            if (wert < 0)
            {
                wert = 0;
            }

            var einkommen = new Betrag();
            einkommen.setBetragswert(wert);
            // The amount is valid from the year of the calculation date through the year the
            // pension starts.
            einkommen.setStartJahr(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            einkommen.setEndeJahr(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(default(VIPA)).getYear());
            Kunde.getSteuerdatenAllgemein().setZuVersteuerndesEinkommenBekannteHoehe(einkommen);

            fillGUI();
        }

        private void neSteuersatzHeute_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // In compute mode the field shows the computed rate. Storing that value would turn it
            // into an override.
            if (szenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen())
                return;

            // Negative rates become 0. The control's MaxValue of 100 limits the upper end.
            decimal wert = (decimal) neSteuersatzHeute.Value;
            if (wert < 0)
            {
                wert = 0;
            }

            szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteUeberschrieben(wert);
            fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Every close except OK restores the values taken when the dialog opened. This includes
        /// the Abbrechen button and closing the window.
        /// </summary>
        private void SteuersatzHeuteRechner_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.DialogResult == DialogResult.OK)
            {
                return;
            }

            // The model gets the copy object itself back, not a new Betrag.
            Kunde.getSteuerdatenAllgemein().setZuVersteuerndesEinkommenBekannteHoehe(zuVersteuerndesEinkommenBekannteHoehe_Alt);
            Kunde.getSteuerdatenAllgemein().setZuVersteuerndesEinkommenBekannt(istZuVersteuerndesEinkommenBekannt_Alt);
            // The scenario's income object stays the same live instance. Only its flag and the
            // three override variants are copied back from the clone.
            szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteBerechnen(einkommensdaten_Alt.isGrenzsteuersatzHeuteBerechnen());
            szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteUeberschriebenOHNEKIST(einkommensdaten_Alt.getGrenzsteuersatzHeuteUeberschriebenOHNEKIST());
            szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteUeberschriebenKIST8(einkommensdaten_Alt.getGrenzsteuersatzHeuteUeberschriebenKIST8());
            szenario.getBRASANOREinkommensdaten().setGrenzsteuersatzHeuteUeberschriebenKIST9(einkommensdaten_Alt.getGrenzsteuersatzHeuteUeberschriebenKIST9());
        }

        /// <summary>
        /// Componentwide Dispose
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Visual support

        /// <summary>
        /// Both input fields are bound to their Validated events. So the model changes when focus
        /// leaves a field, not on every keystroke.
        /// </summary>
        private void InitializeComponent()
        {
            var appearance = new Infragistics.Win.Appearance();
            this.grpSteuersatzHeute = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuersatzHeute = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neZuVersteuerndesEinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRadiobuttons = new Infragistics.Win.Misc.UltraPanel();
            this.rdbNein = new System.Windows.Forms.RadioButton();
            this.rdbJa = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            this.grpSteuersatzHeute.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neZuVersteuerndesEinkommen)).BeginInit();
            this.pnlRadiobuttons.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(366, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(87, 13);
            this.lblTitel.Text = "Steuersatz heute";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(199, 226);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(73, 226);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpSteuersatzHeute
            // 
            this.grpSteuersatzHeute.Controls.Add(this.label4);
            this.grpSteuersatzHeute.Controls.Add(this.neSteuersatzHeute);
            this.grpSteuersatzHeute.Controls.Add(this.label3);
            this.grpSteuersatzHeute.Controls.Add(this.neZuVersteuerndesEinkommen);
            this.grpSteuersatzHeute.Controls.Add(this.label2);
            this.grpSteuersatzHeute.Controls.Add(this.pnlRadiobuttons);
            this.grpSteuersatzHeute.Controls.Add(this.label1);
            this.grpSteuersatzHeute.Location = new System.Drawing.Point(13, 47);
            this.grpSteuersatzHeute.Name = "grpSteuersatzHeute";
            this.grpSteuersatzHeute.Size = new System.Drawing.Size(341, 173);
            this.grpSteuersatzHeute.TabIndex = 32;
            this.grpSteuersatzHeute.TabStop = false;
            this.grpSteuersatzHeute.Text = "Steuersatz heute";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(13, 130);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(287, 40);
            this.label4.TabIndex = 12;
            this.label4.Text = "Unberücksichtigt sind mögliche Änderungen der Steuergesetze.";
            // 
            // neSteuersatzHeute
            // 
            this.neSteuersatzHeute.Location = new System.Drawing.Point(220, 99);
            this.neSteuersatzHeute.Margin = new System.Windows.Forms.Padding(0);
            this.neSteuersatzHeute.MaskInput = "nnn.nn\\%";
            this.neSteuersatzHeute.MaxValue = 100;
            this.neSteuersatzHeute.MinValue = -2147483648;
            this.neSteuersatzHeute.Name = "neSteuersatzHeute";
            this.neSteuersatzHeute.ReadOnly = false;
            this.neSteuersatzHeute.Size = new System.Drawing.Size(50, 22);
            this.neSteuersatzHeute.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neSteuersatzHeute.TabIndex = 11;
            this.neSteuersatzHeute.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neSteuersatzHeute.Validated += new System.EventHandler(this.neSteuersatzHeute_ValueChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(13, 102);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(201, 17);
            this.label3.TabIndex = 10;
            this.label3.Text = "Steuersatz heute";
            // 
            // neZuVersteuerndesEinkommen
            // 
            appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neZuVersteuerndesEinkommen.Appearance = appearance;
            this.neZuVersteuerndesEinkommen.AutoSize = false;
            this.neZuVersteuerndesEinkommen.Location = new System.Drawing.Point(220, 73);
            this.neZuVersteuerndesEinkommen.Name = "neZuVersteuerndesEinkommen";
            this.neZuVersteuerndesEinkommen.PromptChar = ' ';
            this.neZuVersteuerndesEinkommen.Size = new System.Drawing.Size(101, 22);
            this.neZuVersteuerndesEinkommen.TabIndex = 9;
            this.neZuVersteuerndesEinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZuVersteuerndesEinkommen.Validated += new System.EventHandler(this.neZuVersteuerndesEinkommen_ValueChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(13, 76);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(201, 17);
            this.label2.TabIndex = 8;
            this.label2.Text = "zu versteuerndes Einkommen";
            // 
            // pnlRadiobuttons
            // 
            this.pnlRadiobuttons.BackColor = System.Drawing.Color.Transparent;
            // 
            // pnlRadiobuttons.ClientArea
            // 
            this.pnlRadiobuttons.ClientArea.Controls.Add(this.rdbNein);
            this.pnlRadiobuttons.ClientArea.Controls.Add(this.rdbJa);
            this.pnlRadiobuttons.Location = new System.Drawing.Point(251, 22);
            this.pnlRadiobuttons.Name = "pnlRadiobuttons";
            this.pnlRadiobuttons.Size = new System.Drawing.Size(49, 45);
            this.pnlRadiobuttons.TabIndex = 7;
            this.pnlRadiobuttons.Tag = "ignore";
            // 
            // rdbNein
            // 
            this.rdbNein.AutoSize = true;
            this.rdbNein.Location = new System.Drawing.Point(4, 25);
            this.rdbNein.Name = "rdbNein";
            this.rdbNein.Size = new System.Drawing.Size(45, 17);
            this.rdbNein.TabIndex = 1;
            this.rdbNein.TabStop = true;
            this.rdbNein.Text = "nein";
            this.rdbNein.CheckedChanged += new System.EventHandler(this.rdbNein_CheckedChanged);
            // 
            // rdbJa
            // 
            this.rdbJa.AutoSize = true;
            this.rdbJa.Location = new System.Drawing.Point(4, 2);
            this.rdbJa.Name = "rdbJa";
            this.rdbJa.Size = new System.Drawing.Size(33, 17);
            this.rdbJa.TabIndex = 0;
            this.rdbJa.TabStop = true;
            this.rdbJa.Text = "ja";
            this.rdbJa.CheckedChanged += new System.EventHandler(this.rdbJa_CheckedChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(13, 22);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(232, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Steuersatz berechnen?";
            // 
            // SteuersatzHeuteRechner
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(366, 255);
            this.Controls.Add(this.grpSteuersatzHeute);
            this.Name = "SteuersatzHeuteRechner";
            this.Text = "SteuersatzHeuteRechner";
            this.Titel = "Steuersatz heute";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.SteuersatzHeuteRechner_FormClosing);
            this.Controls.SetChildIndex(this.grpSteuersatzHeute, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpSteuersatzHeute.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neZuVersteuerndesEinkommen)).EndInit();
            this.pnlRadiobuttons.ResumeLayout(false);
            this.pnlRadiobuttons.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
