/*
 * Extends the shared income control with a box of two read-only tax-rate fields, a calculator
 * button and two info buttons. DataUpdated is the refresh path: it reloads the customer's income
 * data, shows and fills the partner panel only for married customers, then writes both tax rates
 * and runs validation. The payout rate is derived from the financing-phase rate, so the two fields
 * must be filled in that order. The inherited mUpdating flag keeps a refresh from starting again
 * while one is running.
 */
using System;
using System.Windows.Forms;
using Common_Core.Util;
using Common_UI.ApplicationFrames;

namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
    public partial class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        #region Konstruktoren
        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public Einkommen() {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }
        #endregion

        #region Methoden

        /// <summary>
        /// Schreibt die Grenzsteuersätze des Kunden auf die Berechnungsvorgaben
        /// </summary>
        private void fillBerechnungsvorgaben() {
            neSteuersatzFinanzierungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
            // Reads back the value written on the line above, so swapping these two lines would
            // base the payout rate on the field's old value.
            neSteuersatzKapitalauszahlung.Value = SteuerUtil.getGrenzsteuersatzKapitalauszahlung(Kunde,(decimal)neSteuersatzFinanzierungsphase.Value);
        }

        #endregion

        #region Events

        	/// <summary>
		/// EventHandler "DataUpdated" des UserControls
		/// </summary>
        public override void DataUpdated()
        {
            // A call made while a refresh is already running returns at once.
            if (mUpdating) {
                return;
            }
			mUpdating = true;
			// new System.Decimal() is 0.
			fillKundenDaten(new System.Decimal());
			setBerechnenButtonKunde();
			// For unmarried customers the partner panel is only hidden, not filled.
			if (Kunde.isVerheiratet()) {
				pnlPartner.Visible = true;
				fillPartnerDaten();
				setBerechnenButtonEhepartner();
			} else {
				pnlPartner.Visible = false;
			}
			fillBerechnungsvorgaben();		
			checkValidation();
			// Cleared only after the first full pass finishes.
			mFirstStart = false;
			mUpdating = false;
		}

        /// <summary>
        /// Erfassung Grenzsteuersatz bei Kapitalauszahlung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnRechnerSteuersatzBeiKapitalauszahlung_Click(object sender, EventArgs e) {
			var gsk = new ErfassungGrenzsteuersatzBeiKapital();
			// Shown modally, so the handler waits here until the dialog closes.
			gsk.ShowDialog();				
		}

        /// <summary>
        /// Hilfetext Grenzsteuersatz in Finanzierungsphase
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void infoButtonSteuersatzAnsparphase_Click(object sender, EventArgs e) {
            openInfoBox(
                "InfoGrenzsteuersatzFinanzierungsphase",
                "Steuersatz Ansparphase",
                "Info Einkommen"
            );
		}
			
		/// <summary>
		/// Hilfetext Grenzsteuersatz bei Kapital
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void infoButtonSteuersatzKapitalauszahlung_Click(object sender, EventArgs e)
		{
			openInfoBox(
                "InfoGrenzsteuersatzKapitalleistung",
                "Steuersatz bei Kapitalauszahlung",
				"Info Einkommen"
			);
		}
				
        #endregion
    }
}
