/*
 * Shows and edits a BRASANOR scenario's tax rates and loan data, with one loan editor for the
 * annuity loan and one for the fixed loan. DataUpdated takes the scenario from the customer and
 * runs its loan-amount check. It then pushes tax rates and loan values into the controls and
 * re-validates. The amount and term inputs write back into the scenario when their Validated event
 * fires, and a term change also adjusts both loans' rate-fixing periods before rerunning
 * DataUpdated. When identical values are chosen, the annuity loan's terms are copied onto the
 * fixed loan and the fixed-loan editor is locked.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.Components.Input;
using Common_UI.ButtonControls;
using Common_Core.Util;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_UI.BRASANOR.CustomControls;
using Infragistics.Win.Misc;

namespace Tool_UI.BRASANOR.ApplicationControls
{

    /// <summary>
    /// UserControl zur Erfassung der Einkommenssituation und der Darlehensangaben
    /// (Annuitaeten- und Festdarlehen).
    /// </summary>
    public class Finanzierungsdaten : UIBasis
    {

        #region Felder
        /// <summary>
        /// True while DataUpdated fills the controls; the value handlers return early while it is
        /// set, so filling the controls does not write values back into the scenario.
        /// </summary>
        private bool mUpdating = false;
        /// <summary>
        /// Set by DataUpdated; validateControl and the value handlers dereference it, so they
        /// depend on DataUpdated having run at least once before.
        /// </summary>
        private BRASANORSzenario szenario;

        #endregion

        #region Konstruktoren

        public Finanzierungsdaten()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }
        #endregion

        #region Oeffentliche Methoden

        // Wird mit aktuellen Daten aufgerufen (nicht bei jeder Feldaktualisierung)
        public override void DataUpdated()
        {
            // Re-entry guard: a nested call made while the controls are being filled returns
            // without doing anything.
            if (mUpdating)
            {
                return;
            }
            mUpdating = true;

            // The cast assumes the customer's scenario is a BRASANORSzenario; any other type throws an
            // InvalidCastException here.
            szenario = ((BRASANORSzenario)Kunde.getSzenario());
            // Term and amount follow the client's age before the loan is shown and calculated.
            szenario.checkDarlehensbetrag();

            // Runs after checkDarlehensbetrag so the inputs show the amount and term as adjusted
            // by the scenario.
            fillDarlehensAngaben();

            // Bei veraenderten Daten erfolgt eine erneute Validierung
            checkValidation();
            // Cleared only at the end; an exception thrown earlier in this method leaves the flag
            // set, and the value handlers then keep returning early.
            mUpdating = false;
        }

        /// <summary>
        /// Today's rate is either the value computed by SteuerUtil or the scenario's overridden
        /// value. The capital-payout rate follows today's displayed rate unless the customer
        /// entered an individual rate, in which case that rate is shown.
        /// </summary>
        private void fillDarlehensAngaben()
        {
            // Daten Einkommenssituation
            decimal Steuersatz = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
            if (szenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen())
            {
                neSteuersatzHeute.Value = Steuersatz;

                if (!Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben())
                {
                    neSteuersatzKapitalleistung.Value = Steuersatz;
                } else {
                    neSteuersatzKapitalleistung.Value = Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzKapitalauszahlungIndividuell();
                }

            } else {
                neSteuersatzHeute.Value = szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();

                if (!Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben())
                {
                    neSteuersatzKapitalleistung.Value = szenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben(); 
                } else {
                    neSteuersatzKapitalleistung.Value = SteuerUtil.getGrenzsteuersatzKapitalauszahlung(Kunde, Steuersatz);
                }
            }
            // Runs after both branches, so an individually entered capital-payout rate always
            // replaces whatever value was set above.
            if (Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben())
            {
                neSteuersatzKapitalleistung.Value = Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzKapitalauszahlungIndividuell();
            }

            // Daten Darlehen


            neDarlehensBetrag.Value = szenario.getDarlehensangaben().getDarlehensbetrag();
            neLaufzeitDarlehen.Value = szenario.getDarlehensangaben().getLaufzeit();
            // Both radio buttons are set explicitly; the CheckedChanged this raises is ignored by
            // rdbJa_CheckedChanged because mUpdating is set.
            rdbJa.Checked = szenario.getDarlehensangaben().isIdentischeWerte();
            rdbNein.Checked = !szenario.getDarlehensangaben().isIdentischeWerte();

            // Sofern die Darlehen identische Daten haben, sollen die Eingaben des Annuitaeten-Kastens kopiert werden!
            if (szenario.getDarlehensangaben().isIdentischeWerte())
            {
                // Changes the model itself, so the fixed loan already holds the annuity values
                // before fillControlDarlehen passes it to its editor.
                copyDarlehenswerte(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(), szenario.getDarlehensangaben().getFestDarlehen());
            }

            // Controls mit Werten belegen
            fillControlDarlehen(darlehenAnnuitaeten, true);
            fillControlDarlehen(darlehenFest, false);
        }

        // Private methoden/ Hilfsmethoden -----------------

        // Wird aufgerufen um die TextBoxen mit den aktuellen daten der Object zu fuellen
        protected void fillControlDarlehen(Tool_UI.BRASANOR.CustomControls.Darlehen darlehen, bool IsAnnuitaet)
        {
            // The annuity editor is always editable. The fixed-loan editor is locked and removed
            // from the tab order when identical values are chosen, because its data are then
            // copies of the annuity loan's.
            if (IsAnnuitaet)
            {
                darlehen.DarlehensAngaben = szenario.getDarlehensangaben().getAnnuitaetenDarlehen();
                darlehen.DarlehenEditable = true;
            }
            else
            {
                darlehen.DarlehensAngaben = szenario.getDarlehensangaben().getFestDarlehen();
                darlehen.DarlehenEditable = !szenario.getDarlehensangaben().isIdentischeWerte();
                darlehen.TabStop = !szenario.getDarlehensangaben().isIdentischeWerte();
            }

            // Both editors receive the common loan term and the firm-customer flag from the
            // scenario.
            darlehen.Laufzeit = szenario.getDarlehensangaben().getLaufzeit();
            darlehen.IstFirmenkunde = szenario.getIstFirmenkunde();
        }

        /// <summary>
        /// Copies six terms one by one from the annuity loan onto the fixed loan; any other data on
        /// the fixed loan is left as it is.
        /// </summary>
        private void copyDarlehenswerte(Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen annuitaet, Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen fest)
        {

            fest.setAuszahlung(annuitaet.getAuszahlung());
            fest.setFestschreibungZinsSatzJahre(annuitaet.getFestschreibungZinsSatzJahre());
            fest.setZinssatzEffektiv(annuitaet.getZinssatzEffektiv());
            fest.setZinssatzNachFestschreibung(annuitaet.getZinssatzNachFestschreibung());
            fest.setZinssatzNominal(annuitaet.getZinssatzNominal());
            fest.setZahlungsweise(annuitaet.getZahlungsweise());
        }

        // Ueberpruefung der tatsaechlichen Eingaben die durch diese Componente erfasst werden.
        // Rueckgabewert false bedeutet, dass nicht alle noetigen Daten erfasst sind.
        public override ValidationErgebnis validateControl()
        {
            // The checks run in order and stop at the first failure, which shows lblHinweis and
            // marks the result invalid. The order is: amount above zero, annuity nominal rate
            // above zero, then a post-fixing rate above zero when the fixing period differs from
            // the term. Example: term 20, fixing 10 and post-fixing rate 0 fails; with fixing 20
            // no post-fixing rate is needed.
            ValidationErgebnis result = new ValidationErgebnis();

            if (szenario.getDarlehensangaben().getDarlehensbetrag() <= 0)
            {
                lblHinweis.Visible = true;
                result.setIsValid(false);
            }
            else if (szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getZinssatzNominal() <= 0)
            {
                lblHinweis.Visible = true;
                result.setIsValid(false);
            }
            else if (szenario.getDarlehensangaben().getLaufzeit() != szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre()
                && szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getZinssatzNachFestschreibung() <= 0)
            {
                lblHinweis.Visible = true;
                result.setIsValid(false);
            }
            else if (!szenario.getDarlehensangaben().isIdentischeWerte())
            {
                if (szenario.getDarlehensangaben().getFestDarlehen().getZinssatzNominal() <= 0)
                {
                    lblHinweis.Visible = true;
                    result.setIsValid(false);
                }
                else
                {
                    if (szenario.getDarlehensangaben().getLaufzeit() != szenario.getDarlehensangaben().getFestDarlehen().getFestschreibungZinsSatzJahre())
                    {
                        if (szenario.getDarlehensangaben().getFestDarlehen().getZinssatzNachFestschreibung() <= 0)
                        {
                            lblHinweis.Visible = true;
                            result.setIsValid(false);
                        }
                    }
                }
            } else {
                // Only the identical-values path reaches this branch; it hides the hint and marks
                // the result valid.
                lblHinweis.Visible = false;
                result.setIsValid(true);
            }
            
            return result;
        }

        #endregion

        #region EventHandler

        // Event-Handler fuer Rechner-Button Steuersatz heute
        private void btnRechnerSteuersatzHeute_Click(object sender, EventArgs e)
        {
            // Opened modally with this control as owner, so input here is blocked until the dialog
            // closes.
            var frmSteuersatzHeuteRechner = new Tool_UI.BRASANOR.ApplicationFrames.SteuersatzHeuteRechner();
            DialogResult res = frmSteuersatzHeuteRechner.ShowDialog(this);
        }

        /// <summary>
        /// Wired to the input's Validated event, so it runs when the field is left rather than on
        /// every keystroke. A negative amount is stored as 0, which validateControl then rejects.
        /// </summary>
        private void neDarlehensBetrag_ValueChanged(object sender, EventArgs e)
        {
            if (mUpdating)
            {
                return;
            }
            decimal wert = neDarlehensBetrag.Value;
            if (wert < 0)
            {
                wert = 0;
            }
            szenario.getDarlehensangaben().setDarlehensbetrag(wert);
        }

        private void neLaufzeitDarlehen_ValueChanged(object sender, EventArgs e)
        {
            if (mUpdating)
            {
                return;
            }
            // Terms below 5 years are stored as 5. The fixing checks below compare the raw entry
            // but store the clamped value. Example: entry 3 with fixing 10 stores fixing 5 and
            // term 5, and the post-fixing rate is then cleared below.
            int wert = (int)neLaufzeitDarlehen.Value;
            if (wert < 5)
            {
                wert = 5;
            }
            // Festschreibung des Annuitaeten-Darlehens wird an die Laufzeit angepasst
            if ((int)neLaufzeitDarlehen.Value < szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre())
            {
                szenario.getDarlehensangaben().getAnnuitaetenDarlehen().setFestschreibungZinsSatzJahre(wert);
            }

            // Festschreibung des Fest-Darlehens wird an die Laufzeit angepasst
            if ((int)neLaufzeitDarlehen.Value < szenario.getDarlehensangaben().getFestDarlehen().getFestschreibungZinsSatzJahre())
            {
                szenario.getDarlehensangaben().getFestDarlehen().setFestschreibungZinsSatzJahre(wert);
            }

            szenario.getDarlehensangaben().setLaufzeit(wert);

            // Runs after setLaufzeit so it compares against the new term, matching
            // validateControl, which only asks for a post-fixing rate when the term and the fixing
            // period differ.
            if (szenario.getDarlehensangaben().getLaufzeit() == szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre())
            {
                // Falls das Ende der Festschreibung mit dem Ende der Laufzeit eines darlehens zusammenfaellt, wird die Eingabe entfernt!
                szenario.getDarlehensangaben().getAnnuitaetenDarlehen().setZinssatzNachFestschreibung(0);
            }
            if (szenario.getDarlehensangaben().getLaufzeit() == szenario.getDarlehensangaben().getFestDarlehen().getFestschreibungZinsSatzJahre())
            {
                // Falls das Ende der Festschreibung mit dem Ende der Laufzeit eines darlehens zusammenfaellt, wird die Eingabe entfernt!
                szenario.getDarlehensangaben().getFestDarlehen().setZinssatzNachFestschreibung(0);
            }

            // Refills the inputs and loan editors from the updated scenario, so both editors
            // receive the new term and the cleared rates.
            DataUpdated();
        }

        private void rdbJa_CheckedChanged(object sender, EventArgs e)
        {
            if (mUpdating)
                return;
            // Only rdbJa is wired. Because both buttons share one panel, checking either of them
            // changes rdbJa.Checked and lands here. This handler does not call DataUpdated, so it
            // does not copy the values or lock the editor itself.
            szenario.getDarlehensangaben().setIdentischeWerte(rdbJa.Checked);
        }
		private void btnRechnerSteuersatzKapitalleistung_Click(object sender, EventArgs e)
		{
			// Does nothing while the controls are being filled or when no customer is set.
			if (mUpdating || Kunde == null)
			{
				return;
			}

            Tool_UI.BRASANOR.ApplicationFrames.ErfassungGrenzsteuersatzBeiKapitalBRASANOR dialog = new Tool_UI.BRASANOR.ApplicationFrames.ErfassungGrenzsteuersatzBeiKapitalBRASANOR();
            dialog.ShowDialog();
		}

		#endregion

        #region IDisposable-Members

        /// <summary>
        /// Freigeben aller verwendeten Ressourcen.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // base.Dispose runs in every case, including when disposing is false.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

		#endregion

		#region Designercode

		private global::Infragistics.Win.Misc.UltraGroupBox grpEinkommensSituation;
        private global::Common_UI.ButtonControls.CalcButton btnRechnerSteuersatzHeute;
        private global::Infragistics.Win.Misc.UltraLabel label1;
        private global::Common_UI.Components.Input.PercentageInput neSteuersatzHeute;
        private global::Infragistics.Win.Misc.UltraLabel label2;
        private global::Infragistics.Win.Misc.UltraLabel label5;
        private global::Infragistics.Win.Misc.UltraLabel label4;
        private global::Infragistics.Win.Misc.UltraPanel pnlRadiobuttons;
        private global::System.Windows.Forms.RadioButton rdbNein;
        private global::System.Windows.Forms.RadioButton rdbJa;
        private global::Infragistics.Win.Misc.UltraLabel label3;
        private global::Infragistics.Win.Misc.UltraLabel label6;

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Protected, so derived controls can reach the loan group, its inputs, the hint label and
        /// both loan editors.
        /// </summary>
        protected global::Infragistics.Win.Misc.UltraGroupBox grpDarlehensangaben;
        protected global::Common_UI.Components.Input.CurrencyInput neDarlehensBetrag;
        /// <summary>
        /// Made visible by validateControl when a required loan value is missing.
        /// </summary>
        protected Infragistics.Win.Misc.UltraLabel lblHinweis;
        protected Tool_UI.BRASANOR.CustomControls.Darlehen darlehenFest;
        protected Tool_UI.BRASANOR.CustomControls.Darlehen darlehenAnnuitaeten;
        protected global::Common_UI.Components.Input.IntegerInput neLaufzeitDarlehen;
        /// <summary>
        /// Read-only, like neSteuersatzHeute; its value is set by fillDarlehensAngaben, not typed
        /// in.
        /// </summary>
        private global::Common_UI.Components.Input.PercentageInput neSteuersatzKapitalleistung;
        private global::Common_UI.ButtonControls.CalcButton btnRechnerSteuersatzKapitalleistung;
        private global::Infragistics.Win.Misc.UltraLabel label7;

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            this.grpEinkommensSituation = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSteuersatzKapitalleistung = new Common_UI.Components.Input.PercentageInput();
            this.btnRechnerSteuersatzKapitalleistung = new Common_UI.ButtonControls.CalcButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuersatzHeute = new Common_UI.Components.Input.PercentageInput();
            this.btnRechnerSteuersatzHeute = new Common_UI.ButtonControls.CalcButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.grpDarlehensangaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.darlehenFest = new Tool_UI.BRASANOR.CustomControls.Darlehen();
            this.darlehenAnnuitaeten = new Tool_UI.BRASANOR.CustomControls.Darlehen();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRadiobuttons = new Infragistics.Win.Misc.UltraPanel();
            this.rdbNein = new System.Windows.Forms.RadioButton();
            this.rdbJa = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neLaufzeitDarlehen = new Common_UI.Components.Input.IntegerInput();
            this.neDarlehensBetrag = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.grpEinkommensSituation.SuspendLayout();
            this.grpDarlehensangaben.SuspendLayout();
            this.pnlRadiobuttons.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpEinkommensSituation
            // 
            this.grpEinkommensSituation.Controls.Add(this.neSteuersatzKapitalleistung);
            this.grpEinkommensSituation.Controls.Add(this.btnRechnerSteuersatzKapitalleistung);
            this.grpEinkommensSituation.Controls.Add(this.label7);
            this.grpEinkommensSituation.Controls.Add(this.label6);
            this.grpEinkommensSituation.Controls.Add(this.neSteuersatzHeute);
            this.grpEinkommensSituation.Controls.Add(this.btnRechnerSteuersatzHeute);
            this.grpEinkommensSituation.Controls.Add(this.label1);
            this.grpEinkommensSituation.Location = new System.Drawing.Point(19, 14);
            this.grpEinkommensSituation.Name = "grpEinkommensSituation";
            this.grpEinkommensSituation.Size = new System.Drawing.Size(736, 104);
            this.grpEinkommensSituation.TabIndex = 0;
            this.grpEinkommensSituation.TabStop = false;
            this.grpEinkommensSituation.Text = "Einkommenssituation";
            // 
            // neSteuersatzKapitalleistung
            // 
            this.neSteuersatzKapitalleistung.Location = new System.Drawing.Point(226, 47);
            this.neSteuersatzKapitalleistung.Name = "neSteuersatzKapitalleistung";
            this.neSteuersatzKapitalleistung.ReadOnly = true;
            this.neSteuersatzKapitalleistung.Size = new System.Drawing.Size(50, 22);
            this.neSteuersatzKapitalleistung.TabIndex = 6;
            this.neSteuersatzKapitalleistung.TabStop = false;
            this.neSteuersatzKapitalleistung.Tag = null;
            // 
            // btnRechnerSteuersatzKapitalleistung
            // 
            this.btnRechnerSteuersatzKapitalleistung.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzKapitalleistung.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzKapitalleistung.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzKapitalleistung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnRechnerSteuersatzKapitalleistung.ForeColor = System.Drawing.SystemColors.Control;
            this.btnRechnerSteuersatzKapitalleistung.Location = new System.Drawing.Point(201, 45);
            this.btnRechnerSteuersatzKapitalleistung.Name = "btnRechnerSteuersatzKapitalleistung";
            this.btnRechnerSteuersatzKapitalleistung.Size = new System.Drawing.Size(19, 23);
            this.btnRechnerSteuersatzKapitalleistung.TabIndex = 5;
            this.btnRechnerSteuersatzKapitalleistung.TabStop = false;
            this.btnRechnerSteuersatzKapitalleistung.Tag = "calcButton";
            this.btnRechnerSteuersatzKapitalleistung.Click += new System.EventHandler(this.btnRechnerSteuersatzKapitalleistung_Click);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(10, 50);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(146, 13);
            this.label7.TabIndex = 4;
            this.label7.Text = "Steuersatz auf Kapitalleistung";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(10, 76);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(612, 13);
            this.label6.TabIndex = 3;
            this.label6.Text = "Sämtliche Berechnungen beruhen auf der Annahme, dass der Steuersatz heute für den" +
                " Berechnungszeitraum gleich bleibend ist.";
            // 
            // neSteuersatzHeute
            // 
            this.neSteuersatzHeute.Location = new System.Drawing.Point(226, 19);
            this.neSteuersatzHeute.Name = "neSteuersatzHeute";
            this.neSteuersatzHeute.ReadOnly = true;
            this.neSteuersatzHeute.Size = new System.Drawing.Size(50, 22);
            this.neSteuersatzHeute.TabIndex = 2;
            this.neSteuersatzHeute.TabStop = false;
            this.neSteuersatzHeute.Tag = null;
            // 
            // btnRechnerSteuersatzHeute
            // 
            this.btnRechnerSteuersatzHeute.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzHeute.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzHeute.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnRechnerSteuersatzHeute.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnRechnerSteuersatzHeute.ForeColor = System.Drawing.SystemColors.Control;
            this.btnRechnerSteuersatzHeute.Location = new System.Drawing.Point(201, 17);
            this.btnRechnerSteuersatzHeute.Name = "btnRechnerSteuersatzHeute";
            this.btnRechnerSteuersatzHeute.Size = new System.Drawing.Size(19, 23);
            this.btnRechnerSteuersatzHeute.TabIndex = 1;
            this.btnRechnerSteuersatzHeute.TabStop = false;
            this.btnRechnerSteuersatzHeute.Tag = "calcButton";
            this.btnRechnerSteuersatzHeute.Click += new System.EventHandler(this.btnRechnerSteuersatzHeute_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 22);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(87, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Steuersatz heute";
            // 
            // grpDarlehensangaben
            // 
            this.grpDarlehensangaben.Controls.Add(this.darlehenFest);
            this.grpDarlehensangaben.Controls.Add(this.darlehenAnnuitaeten);
            this.grpDarlehensangaben.Controls.Add(this.label5);
            this.grpDarlehensangaben.Controls.Add(this.label4);
            this.grpDarlehensangaben.Controls.Add(this.pnlRadiobuttons);
            this.grpDarlehensangaben.Controls.Add(this.label3);
            this.grpDarlehensangaben.Controls.Add(this.neLaufzeitDarlehen);
            this.grpDarlehensangaben.Controls.Add(this.neDarlehensBetrag);
            this.grpDarlehensangaben.Controls.Add(this.label2);
            this.grpDarlehensangaben.Location = new System.Drawing.Point(19, 124);
            this.grpDarlehensangaben.Name = "grpDarlehensangaben";
            this.grpDarlehensangaben.Size = new System.Drawing.Size(736, 320);
            this.grpDarlehensangaben.TabIndex = 1;
            this.grpDarlehensangaben.TabStop = false;
            this.grpDarlehensangaben.Text = "Darlehensangaben";
            // 
            // darlehenFest
            // 
            this.darlehenFest.DarlehenEditable = true;
            this.darlehenFest.DarlehensAngaben = null;
            this.darlehenFest.IstFirmenkunde = false;
            this.darlehenFest.Laufzeit = 0;
            this.darlehenFest.Location = new System.Drawing.Point(369, 100);
            this.darlehenFest.Name = "darlehenFest";
            this.darlehenFest.Size = new System.Drawing.Size(357, 211);
            this.darlehenFest.TabIndex = 8;
            // 
            // darlehenAnnuitaeten
            // 
            this.darlehenAnnuitaeten.DarlehenEditable = true;
            this.darlehenAnnuitaeten.DarlehensAngaben = null;
            this.darlehenAnnuitaeten.IstFirmenkunde = false;
            this.darlehenAnnuitaeten.Laufzeit = 0;
            this.darlehenAnnuitaeten.Location = new System.Drawing.Point(13, 100);
            this.darlehenAnnuitaeten.Name = "darlehenAnnuitaeten";
            this.darlehenAnnuitaeten.Size = new System.Drawing.Size(350, 211);
            this.darlehenAnnuitaeten.TabIndex = 7;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(415, 48);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(85, 20);
            this.label5.TabIndex = 4;
            this.label5.Text = "Jahre";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(13, 74);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(338, 17);
            this.label4.TabIndex = 5;
            this.label4.Text = "Identische Werte für Annuität und Festdarlehen?";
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
            this.pnlRadiobuttons.Size = new System.Drawing.Size(198, 20);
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
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(13, 48);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(338, 20);
            this.label3.TabIndex = 2;
            this.label3.Text = "Laufzeit";
            // 
            // neLaufzeitDarlehen
            // 
            this.neLaufzeitDarlehen.Location = new System.Drawing.Point(369, 48);
            this.neLaufzeitDarlehen.Name = "neLaufzeitDarlehen";
            this.neLaufzeitDarlehen.Size = new System.Drawing.Size(40, 22);
            this.neLaufzeitDarlehen.TabIndex = 3;
            this.neLaufzeitDarlehen.Tag = null;
            this.neLaufzeitDarlehen.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neLaufzeitDarlehen.Validated += new System.EventHandler(this.neLaufzeitDarlehen_ValueChanged);
            // 
            // neDarlehensBetrag
            // 
            this.neDarlehensBetrag.BackColor = System.Drawing.Color.FromArgb(177, 204, 248);
            this.neDarlehensBetrag.Location = new System.Drawing.Point(369, 22);
            this.neDarlehensBetrag.Name = "neDarlehensBetrag";
            this.neDarlehensBetrag.Size = new System.Drawing.Size(100, 22);
            this.neDarlehensBetrag.TabIndex = 1;
            this.neDarlehensBetrag.Tag = "inputMandatory";
            this.neDarlehensBetrag.Validated += new System.EventHandler(this.neDarlehensBetrag_ValueChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(13, 22);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(338, 20);
            this.label2.TabIndex = 0;
            this.label2.Text = "Darlehensbetrag";
            // 
            // lblHinweis
            // 
            this.lblHinweis.AutoSize = true;
            this.lblHinweis.BackColor = System.Drawing.Color.White;
            this.lblHinweis.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblHinweis.ForeColor = System.Drawing.Color.Red;
            this.lblHinweis.Location = new System.Drawing.Point(5, 6);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(330, 16);
            this.lblHinweis.TabIndex = 34;
            this.lblHinweis.Tag = "ignore";
            this.lblHinweis.Text = "Bitte füllen Sie alle blau markierten Felder aus!";
            // 
            // Finanzierungsdaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpEinkommensSituation);
            this.Controls.Add(this.grpDarlehensangaben);
            this.Name = "Finanzierungsdaten";
            this.Size = new System.Drawing.Size(787, 639);
            this.grpEinkommensSituation.ResumeLayout(false);
            this.grpEinkommensSituation.PerformLayout();
            this.grpDarlehensangaben.ResumeLayout(false);
            this.pnlRadiobuttons.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

	}
}
