/*
 * A dialog that turns monthly extra income into a yearly total by multiplying it by a number of
 * monthly payments, and also holds a taxable share. Callers set the properties, which push values
 * into the input controls. Control events copy user edits back into the fields and call fillGUI.
 * fillGUI recomputes the yearly total and refreshes the displays. The OK and cancel buttons close
 * the dialog with the matching DialogResult.
 */
namespace Common_UI.ApplicationFrames
{
    using EvraRia.Util;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.Components.Input;
    using Infragistics.Win.Misc;
    using System;
    using System.Windows.Forms;

    public partial class WeitereEinnahmenRechner : UIDetailmasken
    {
        /// <summary>
        /// This defaults to 12 and is the divisor in the WeitereEinnahmenProJahr setter; user edits
        /// in neAnzahlMonate overwrite it.
        /// </summary>
        private decimal anzahlMonatsGehaelter = 12M;
        private decimal mWeiterEinnahmenProJahr;
        private decimal mSteuerpflichtigerAnteil;

        private bool mUpdating = false;

        public WeitereEinnahmenRechner()
        {
            InitializeComponent();
            Text = "Erfassung Einkommen";
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        /**
         * 
         * @return weitere Einnahmen/Ausgaben pro jahr
         */
        public decimal WeitereEinnahmenProJahr
        {
            get { return mWeiterEinnahmenProJahr; }
            set {
                mWeiterEinnahmenProJahr = value;
                // The setter does not call fillGUI, so the yearly box keeps the exact input: 1000
                // shows 83.33 per month while the year stays 1000, until fillGUI sets it to 12 ×
                // 83.33 = 999.96.
                neWeitereEinnahmenProMonat.Value = MathUtilsJN.round(mWeiterEinnahmenProJahr
                                                                           / anzahlMonatsGehaelter, 2);
                neWeitereEinnahmenProJahr.Value = mWeiterEinnahmenProJahr;
            }
        }

        /**
         * 
         * @return der Anteil der weiteren Ausgaben die steuerpflichtig ist
         */
        public decimal SteuerpflichtigerAnteil
        {
            get { return mSteuerpflichtigerAnteil; }
            set { 
                mSteuerpflichtigerAnteil = value;
                fillGUI();
            }
        }

        /**
         * 
         * @return die Anzahl Monatsgehaelter auf die die Einnahmen verteilt werden
         */
        public decimal AnzahlMonatsGehaelter
        {
            get { return anzahlMonatsGehaelter; }
            set { 
                anzahlMonatsGehaelter = value;
                fillGUI();
            }
        }

        private void fillGUI()
        {
            // This guard stops fillGUI from re-entering through neAnzahlMonate_TextChanged if
            // writing neAnzahlMonate.Value raises ValueChanged.
            if (mUpdating)
                return;

            mUpdating = true;
            neAnzahlMonate.Value = anzahlMonatsGehaelter;
            // The yearly value is derived from the displayed, rounded monthly value, for example
            // 12.5 × 80 = 1000.
            mWeiterEinnahmenProJahr = (decimal)neAnzahlMonate.Value
                                                * neWeitereEinnahmenProMonat.Value;
            neWeitereEinnahmenProJahr.Value =  mWeiterEinnahmenProJahr;

            neSteuerpflichtigerAnteil.Value = mSteuerpflichtigerAnteil;
            mUpdating = false;
        }

        private void neWeitereEinnahmenProMonat_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void neAnzahlMonate_TextChanged(object sender, EventArgs e)
        {
            try
            {
                // This handler is wired to both ValueChanged and Validated, so spinning (step 0.5,
                // range 1 to 15) updates the total at once.
                anzahlMonatsGehaelter = (decimal)neAnzahlMonate.Value;
                fillGUI();
            }
            catch (Exception) { }
        }

        private void neSteuerpflichtigerAnteil_Validated(object sender, EventArgs e)
        {
            mSteuerpflichtigerAnteil = (decimal) neSteuerpflichtigerAnteil.Value;
            fillGUI();
        }

        private void btnOk_Click_1(object sender, EventArgs e)
        {
            // DialogResult is set before Close so the caller reads OK.
            this.DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click_1(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
