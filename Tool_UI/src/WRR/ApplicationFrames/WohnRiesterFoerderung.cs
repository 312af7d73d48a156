/*
 * Shows four Wohn-Riester amounts that the caller has already computed, in read-only fields. The
 * constructor builds the controls, applies styling and key handling, then fills the fields. The
 * single visible button closes the dialog with OK.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.WRR.ApplicationFrames
{
    public partial class WohnRiesterFoerderung : UIDetailmasken
    {
        public WohnRiesterFoerderung(decimal riesterfoerderungAnsparphase, decimal riesterfoerderungDarlehensphase, decimal darlehenszinsen, decimal wohnRiesterFoerderung)
        {
            InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);

            // This must run after InitializeComponent, because the input controls are created
            // there.
            this.fillGUI(riesterfoerderungAnsparphase, riesterfoerderungDarlehensphase, darlehenszinsen, wohnRiesterFoerderung);
        }

        #region UI-Methoden
        /// <summary>
        /// Values are shown as given, and the total is not recomputed from the other three amounts.
        /// </summary>
        private void fillGUI(decimal riesterfoerderungAnsparphase, decimal riesterfoerderungDarlehensphase, decimal darlehenszinsen, decimal wohnRiesterFoerderung)
        {
            this.neRiesterfoerderungAnsparphase.Value = riesterfoerderungAnsparphase;
            this.neRiesterfoerderungDarlehensphase.Value = riesterfoerderungDarlehensphase;
            this.neDarlehenszinsen.Value = darlehenszinsen;
            this.neWohnRiesterFoerderung.Value = wohnRiesterFoerderung;
        }
        #endregion

        #region Events Buttons
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // DialogResult is set before Close, so a ShowDialog caller receives OK.
            this.DialogResult = DialogResult.OK;

            this.Close();
        }
        #endregion
    }
}
