/*
 * Fills a read-only group of currency fields that lays out how deductible retirement-provision
 * expenses are derived: employee and employer statutory contributions, the Basisrente
 * contribution, their total, the creditable share with its percentage and cap, the employer share
 * subtracted, and the deductible result. setData enables or disables the Basisrente row, then
 * fillGUI copies values from the input and output objects into the fields; this control computes
 * nothing itself.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;
using Common_Base.Config;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using ZaldeNor;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls {
    public partial class AnzusetzendeVorsorgeaufwendungen_BEG : UIBasisControl {

        #region Constructor
        public AnzusetzendeVorsorgeaufwendungen_BEG() {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }
        #endregion

        #region Methods for Data Controlling

        #region Filling of Gui

        public void setData(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen output, bool basisrenteEnabled) {
            pnlBasisrente.Enabled = basisrenteEnabled;
            fillGUI(input, output);
        }

        private void fillGUI(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen output) {
            // The label's own text is the format string, so its "{0}" placeholder is replaced on
            // the first call and is gone on later ones.
            lblBasisrente.Text = String.Format(lblBasisrente.Text,
                ConfigManager.getInstance().getApplicationSettings().getNameBasisrente());

            decimal vorsorgeaufwendungen = input.getSummeBeitragRentenversicherungArbeitnehmer();
            naVersicherung.Value = vorsorgeaufwendungen;

            decimal beitragRentenversicherung = input.getSummeBeitragRentenversicherungArbeitgeber();
            naBeitragRentenversicherung.Value = beitragRentenversicherung;

            decimal basisrente = input.getBeitragBasisrente();
            naBasisrente.Value = basisrente;

            decimal summeAltersvorsorgebeitraege = output.getInputVorsorgeaufwendungen().getSummeAltersvorsorgeBeitraege();
            naSummeAltersvorsorgebeitraege.Value = summeAltersvorsorgebeitraege;

            // Rebuilt from a literal each time, so repeated calls keep the placeholders; P0 scales
            // by 100, so a value of 0.92 shows as about "92 %", and C0 shows the cap as whole
            // currency in the current culture.
            lblAnteilSummeAltersvorsorgebeitraege.Text = String.Format("davon {0:P0} (max. {1:C0})",
                input.getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent(), output.getOutputVorsorgeaufwendungen2010().getMaximalAnrechenbareSummeAltersvorsorgeBeitraege2010());

			decimal anrechenbareSummeAltersvorsorgebeitraege = output.getOutputVorsorgeaufwendungen2010().getAnrechenbareSummeAltersvorsorgeBeitraege2010();
			naAnteilSummeAltersvorsorgebeitraege.Value = anrechenbareSummeAltersvorsorgebeitraege;

			// The subtracted row repeats the employer contribution already read from the input.
			decimal arbeitgeberanteilSumme = beitragRentenversicherung;
			naArbeitgeberanteil.Value = arbeitgeberanteilSumme;

            decimal abzugsfaehigeVorsorgeaufwendungen = output.getOutputVorsorgeaufwendungen2010().getAbzugsfaehigeAltersvorsorgeAufwendungen2010();
            naAbzugsfaehigeVorsorgeaufwendungen.Value = abzugsfaehigeVorsorgeaufwendungen;
        }

        #endregion
        #endregion

    }
}
