/*
 * Lets the user view and edit the loan details of the current customer's scenario: loan amount,
 * term, whether the fixed loan takes the annuity loan's values, and two loan sub-controls.
 * DataUpdated reloads everything from the scenario while the updating flag is set. The input
 * handlers write changed values back to the scenario, set the maximum valid navigation index to 3
 * and call DataUpdated again. validateControl checks the required values in a fixed order and
 * shows the hint label at the first failure. The scenario is cached only in DataUpdated, so the
 * handlers and validateControl need it to have run first.
 */
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using System;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;

namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
    /// <summary>
    /// Kontrolle der Darlehensangaben.
    /// </summary>
    public partial class Darlehensangaben : UIBasis
    {
        /// <summary>
        /// Cached by DataUpdated and null until its first call.
        /// </summary>
        private BRASANORSzenarioSyraNor szenario;

        /// <summary>
        /// True while DataUpdated pushes model values into the controls, so the CheckedChanged and
        /// Validated handlers these assignments trigger neither write back to the scenario nor
        /// start a nested reload.
        /// </summary>
        private bool updating = false;

        public Darlehensangaben()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
            // The annuity loan is always mandatory. The fixed loan is only marked mandatory in
            // fillDarlehensAngaben, and only when its values are not identical.
            annuitaetendarlehen.setMandatory();

            // The configured mandatory color is applied only when an application context exists.
            // Otherwise the color set in InitializeComponent stays.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                neDarlehensBetrag.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            this.ActiveControl = neDarlehensBetrag;
        }

        /// <summary>
        /// Wird aufgerufen wenn sich Kundendaten ändern.
        /// </summary>
        public override void DataUpdated()
        {
            // Also stops the nested DataUpdated call that the Validated handlers make if they fire
            // during a reload.
            if (updating)
            {
                return;
            }
            updating = true;
            szenario = (BRASANORSzenarioSyraNor)Kunde.getSzenario();
            fillDarlehensAngaben();
            checkValidation();
            updating = false;
        }

        /// <summary>
        /// Setzt den Darlehensbetrag und die Laufzeit.
        /// </summary>
        private void fillDarlehensAngaben()
        {
            neDarlehensBetrag.Value = szenario.getDarlehensangaben().getDarlehensbetrag();
            neLaufzeitDarlehen.Value = szenario.getDarlehensangaben().getLaufzeit();

            lblDarlehensbetrag.Text = "Darlehensbetrag";            
            // Setting these raises rdbJa_CheckedChanged, which ignores the change because updating
            // is true.
            rdbJa.Checked = szenario.getDarlehensangaben().isIdentischeWerte();
            rdbNein.Checked = !szenario.getDarlehensangaben().isIdentischeWerte();

            if (szenario.getDarlehensangaben().isIdentischeWerte())
            {
                // With identical values, the fixed loan's model fields are overwritten with the
                // annuity values before the sub-controls are filled, so the fixed loan control
                // shows the copies.
                copyDarlehenswerte(szenario.getDarlehensangaben().getAnnuitaetenDarlehen(), szenario.getDarlehensangaben().getFestDarlehen());
            }
            else
            {
                festdarlehen.setMandatory();
            }
            fillControlDarlehen(annuitaetendarlehen, true);            
            fillControlDarlehen(festdarlehen, false);
        }

        protected void fillControlDarlehen(CustomControls.Darlehensangaben.Darlehen darlehen, bool isAnnuitaet)
        {
            if (isAnnuitaet)
            {
                darlehen.DarlehensAngaben = szenario.getDarlehensangaben().getAnnuitaetenDarlehen();
                darlehen.DarlehenEditable = true;
            }
            else
            {
                darlehen.DarlehensAngaben = szenario.getDarlehensangaben().getFestDarlehen();
                // With identical values, the fixed loan is read-only and left out of the tab
                // order, because its values come from the annuity loan.
                darlehen.DarlehenEditable = !szenario.getDarlehensangaben().isIdentischeWerte();
                darlehen.TabStop = !szenario.getDarlehensangaben().isIdentischeWerte();
            }
            darlehen.Laufzeit = szenario.getDarlehensangaben().getLaufzeit();
            darlehen.IstFirmenkunde = szenario.getIstFirmenkunde();
        }

        /// <summary>
        /// Copies payout, rate lock years, effective, nominal and post-lock rates and the payment
        /// mode. Nothing is copied in the other direction.
        /// </summary>
        private void copyDarlehenswerte(Darlehen annuitaet, Darlehen fest)
        {
            fest.setAuszahlung(annuitaet.getAuszahlung());
            fest.setFestschreibungZinsSatzJahre(annuitaet.getFestschreibungZinsSatzJahre());
            fest.setZinssatzEffektiv(annuitaet.getZinssatzEffektiv());
            fest.setZinssatzNachFestschreibung(annuitaet.getZinssatzNachFestschreibung());
            fest.setZinssatzNominal(annuitaet.getZinssatzNominal());
            fest.setZahlungsweise(annuitaet.getZahlungsweise());
        }


        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis result = new ValidationErgebnis();
            result.setErrorMessage(string.Empty);

            // Each check returns at its first failure and shows the hint. The order is amount,
            // annuity nominal rate, then the rate after the lock.
            bool ok = szenario.getDarlehensangaben().getDarlehensbetrag() > 0;
            if (!ok) { lblHinweis.Visible = true; result.setIsValid(false); return result; }
            
            ok = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getZinssatzNominal() > 0;
            if (!ok) { lblHinweis.Visible = true; result.setIsValid(false); return result; }

            // The rate after the lock is required only when the lock is shorter or longer than the
            // term. With term 20 and lock 10 it must be > 0; with term 10 and lock 10 it may be 0.
            ok = szenario.getDarlehensangaben().getLaufzeit() == szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getFestschreibungZinsSatzJahre();
            if (!ok) { ok = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getZinssatzNachFestschreibung() > 0; }
            if (!ok) { lblHinweis.Visible = true; result.setIsValid(false); return result; }

            // The fixed loan is checked only when it does not mirror the annuity loan.
            ok = szenario.getDarlehensangaben().isIdentischeWerte();
            if (!ok)
            {
                ok = szenario.getDarlehensangaben().getFestDarlehen().getZinssatzNominal() > 0;
                if (!ok) { lblHinweis.Visible = true; result.setIsValid(false); return result; }

                ok = szenario.getDarlehensangaben().getLaufzeit() == szenario.getDarlehensangaben().getFestDarlehen().getFestschreibungZinsSatzJahre();
                if (!ok) { ok = szenario.getDarlehensangaben().getFestDarlehen().getZinssatzNachFestschreibung() > 0; }
                if (!ok) { lblHinweis.Visible = true; result.setIsValid(false); return result; }
            }

            // The hint is hidden only when every check passes.
            lblHinweis.Visible = false;
            result.setIsValid(true);
            return result;
        }

        private void rdbJa_CheckedChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                // Unchecking rdbJa by choosing "nein" also raises this event, so this single
                // handler covers both buttons.
                szenario.getDarlehensangaben().setIdentischeWerte(rdbJa.Checked);
            }
        }

        private void neDarlehensBetrag_Validated(object sender, EventArgs e)
        {
            decimal b = neDarlehensBetrag.Value;
            // Only a changed amount limits navigation to index 3 and reloads, so leaving the field
            // unchanged keeps later steps reachable.
            if (b != szenario.getDarlehensangaben().getDarlehensbetrag())
            {
                szenario.getDarlehensangaben().setDarlehensbetrag(b);
                Kunde.getSzenario().setMaxValidNavigationIndex(3);
                doValidIndexChanged(3, new ValidationErgebnis());
                DataUpdated();
            }
        }

        private void neLaufzeitDarlehen_Validated(object sender, EventArgs e)
        {
            // Skips values assigned programmatically during a reload.
            if(updating) return;

            int l = (int)neLaufzeitDarlehen.Value;
            decimal b = neDarlehensBetrag.Value;

            // Both values are compared and stored, so an amount typed in but not yet validated is
            // saved together with the term.
            if (l != szenario.getDarlehensangaben().getLaufzeit() || (b != szenario.getDarlehensangaben().getDarlehensbetrag()))
            {
                szenario.getDarlehensangaben().setLaufzeit(l);
                szenario.getDarlehensangaben().setDarlehensbetrag(b);
                Kunde.getSzenario().setMaxValidNavigationIndex(3);
                doValidIndexChanged(3, new ValidationErgebnis());
                DataUpdated();
            }
        }
    }
}
