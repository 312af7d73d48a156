/*
 * Shows a before/after comparison of an employer pension scenario: the first BAVArbG model of the
 * customer's scenario fills the "vorher" column and the second fills the "nachher" column.
 * DataUpdated copies every value from both models into the controls. The Validated and
 * ValueChanged handlers write edits back into the models. The contribution per employee is shown
 * monthly but stored yearly. The Durchführungsweg and the savings period are written to both
 * models at once, and the calculation buttons open modal dialogs on both models and then reload
 * the view.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_UI.Util;
using Tool_Core.BAVArbG.Model.SzenarioDaten;
using Tool_UI.BAVArbG.ApplicationFrames;

namespace Tool_UI.BAVArbG.ApplicationControls
{
    public partial class ErgebnisBAV : UIBasis
    {
        /// <summary>
        /// Model behind the "vorher" column; it is only set in DataUpdated, so every handler relies
        /// on DataUpdated having run first.
        /// </summary>
        private Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG;
        /// <summary>
        /// Model behind the "nachher" column, loaded alongside the first in DataUpdated.
        /// </summary>
        private Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbG bAVArbG2;
        private BAVArbGSzenario szenario;
        /// <summary>
        /// True while DataUpdated fills the controls; a nested call during that time returns at
        /// once.
        /// </summary>
        private bool updating = false;

        public ErgebnisBAV()
        {
            InitializeComponent();

            // Bundesland entries are keyed by their display text, so the SortedList orders them
            // alphabetically; two entries with the same text would make Add throw.
            SortedList<string, EvraRia.Collection.KeyValuePairJN<System.Enum, string>> sortedList = new SortedList<string, EvraRia.Collection.KeyValuePairJN<System.Enum, string>>();
            foreach (EvraRia.Collection.KeyValuePairJN<System.Enum, string> keyValuePair in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Common_Base_Calc.Types.Enums.Bundesland)))
                sortedList.Add(keyValuePair.Value, keyValuePair);
            foreach (KeyValuePair<string, EvraRia.Collection.KeyValuePairJN<System.Enum, string>> pair in sortedList)
                bindingBundesland.Add(pair.Value);

            // Savings period choices from 1 to 50 years; the item value is the int that
            // cbZeitraumVorteilBAV_ValueChanged casts back.
            for (int i = 1; i <= 50; i++)
                cbZeitraumVorteilBAV.Items.Add(i, i.ToString());

            // Entries appear in the order of these calls, and fillDurchfuehrungsweg skips any type
            // the configuration does not support.
            bindingAuswahlDurchfuehrungsweg.Clear();
            fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp.DIREKTZUSAGE);
            fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp.UNTERSTUETZUNGSKASSE);
            fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp.PENSIONSKASSE);
            fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp.PENSIONSFONDS);
            fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp.DIREKTVERSICHERUNG);
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            if (updating) return;
            updating = true;

            szenario = (BAVArbGSzenario)Kunde.getSzenario();
            bAVArbG = szenario.getBAVArbG();
            bAVArbG2 = szenario.getBAVArbG2();
 
            // Both combos show the first model's values; assigning them can raise their
            // ValueChanged handlers, which write the shown value into both models.
            cbBAVWeg.Value = bAVArbG.getRententyp();
            cbZeitraumVorteilBAV.Value = bAVArbG.getZeitraumVorteilBAV();

            #region vorher
            // The model holds a yearly amount and the field shows it per month, so 2400 is shown
            // as 200.
            neBruttoentgeltumwandlung_SZ1.Value = bAVArbG.getBruttoentgeltumwandlung() / 12;
            // The VL total is the employer share plus the employee share, e.g. 20 + 20 shows 40.
            naVLGesamt_SZ1.Value = bAVArbG.getVLArbeitgeber() + bAVArbG.getVLArbeitnehmer();
            naAGZuschuss_SZ1.Value = bAVArbG.getOutputArbGR().getAGZuschussProAN();
            naBAVGesamtbeitrag_SZ1.Value = bAVArbG.getOutputArbGR().getProduktbeitragProAN();
            neGeschaetzteMitarbeiterbeteiligung_SZ1.Value = bAVArbG.getGeschaetzteMitarbeiterbeteiligung();
            naSV_Ersparnis_SZ1.Value = bAVArbG.getOutputArbGR().getSVErsparnis();
            naSummeAGZuschuss_SZ1.Value = bAVArbG.getOutputArbGR().getSummeAGZuschuss();
            naErsparnisVorSteuer_SZ1.Value = bAVArbG.getOutputArbGR().getErsparnisVorSteuer();
            naUnternehmenssteuern_SZ1.Value = bAVArbG.getOutputArbGR().getUnternehmenssteuer();
            naErsparnisNachSteuer_SZ1.Value = bAVArbG.getOutputArbGR().getErsparnisNachSteuer();
            naErsparnisZeitraum_SZ1.Value = bAVArbG.getBAVErsparnisZeitraum();
            #endregion

            #region nachher
            neBruttoentgeltumwandlung_SZ2.Value = bAVArbG2.getBruttoentgeltumwandlung() / 12;
            naVLGesamt_SZ2.Value = bAVArbG2.getVLArbeitgeber() + bAVArbG2.getVLArbeitnehmer();
            naAGZuschuss_SZ2.Value = bAVArbG2.getOutputArbGR().getAGZuschussProAN();
            naBAVGesamtbeitrag_SZ2.Value = bAVArbG2.getOutputArbGR().getProduktbeitragProAN();
            neGeschaetzteMitarbeiterbeteiligung_SZ2.Value = bAVArbG2.getGeschaetzteMitarbeiterbeteiligung();
            naSV_Ersparnis_SZ2.Value = bAVArbG2.getOutputArbGR().getSVErsparnis();
            naSummeAGZuschuss_SZ2.Value = bAVArbG2.getOutputArbGR().getSummeAGZuschuss();
            naErsparnisVorSteuer_SZ2.Value = bAVArbG2.getOutputArbGR().getErsparnisVorSteuer();
            naUnternehmenssteuern_SZ2.Value = bAVArbG2.getOutputArbGR().getUnternehmenssteuer();
            naErsparnisNachSteuer_SZ2.Value = bAVArbG2.getOutputArbGR().getErsparnisNachSteuer();
            naErsparnisZeitraum_SZ2.Value = bAVArbG2.getBAVErsparnisZeitraum();
            #endregion

            checkValidation();

            updating = false;
        }

        /// <summary>
        /// The enum becomes the Key that cbBAVWeg uses as its value, and the configured default
        /// product name becomes the shown text.
        /// </summary>
        private void fillDurchfuehrungsweg(Common_Base_Calc.Types.Enums.Rententyp rententyp)
        {
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getSupported(rententyp))
                bindingAuswahlDurchfuehrungsweg.Add(new KeyValuePair<System.Enum, string>(rententyp, Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(rententyp)));
        }

        private void neGeschaetzteMitarbeiterbeteiligung_SZ1_Validated(object sender, EventArgs e)
        {
            bAVArbG.setGeschaetzteMitarbeiterbeteiligung((decimal)neGeschaetzteMitarbeiterbeteiligung_SZ1.Value);
        }

        private void neGeschaetzteMitarbeiterbeteiligung_SZ2_Validated(object sender, EventArgs e)
        {
            bAVArbG2.setGeschaetzteMitarbeiterbeteiligung((decimal)neGeschaetzteMitarbeiterbeteiligung_SZ2.Value);
        }

        private void neBruttoentgeltumwandlung_SZ1_Validated(object sender, EventArgs e)
        {
            // Reverses the monthly display: entering 150 stores 1800 per year.
            decimal newVal = neBruttoentgeltumwandlung_SZ1.Value * 12;
            bAVArbG.setBruttoentgeltumwandlung(newVal);
        }

        private void neBruttoentgeltumwandlung_SZ2_Validated(object sender, EventArgs e)
        {
            decimal newVal = neBruttoentgeltumwandlung_SZ2.Value * 12;
            bAVArbG2.setBruttoentgeltumwandlung(newVal);
        }

        private void cbBAVWeg_ValueChanged(object sender, EventArgs e)
        {
            // The same Durchführungsweg goes into both models; the cast expects the selected Key
            // to be a Rententyp.
            bAVArbG.setRententyp((Common_Base_Calc.Types.Enums.Rententyp)cbBAVWeg.Value);
            bAVArbG2.setRententyp((Common_Base_Calc.Types.Enums.Rententyp)cbBAVWeg.Value);
        }

        private void calcAGZuschuss_Click(object sender, EventArgs e)
        {
            // The dialog edits both models, and the DataUpdated call after it reloads every field
            // so both columns show the new results.
            ErfassungAGZuschuss erfassungAGZuschuss = new ErfassungAGZuschuss(bAVArbG, bAVArbG2);
            erfassungAGZuschuss.ShowDialog();
            DataUpdated();
        }

        private void calcVL_Click(object sender, EventArgs e)
        {
            // Same pattern as the employer subsidy button: a modal dialog on both models, then a
            // full reload.
            ErfassungVWL erfassungVWL = new ErfassungVWL(bAVArbG, bAVArbG2);
            erfassungVWL.ShowDialog();
            DataUpdated();
        }

        private void cbZeitraumVorteilBAV_ValueChanged(object sender, EventArgs e)
        {
            // The period applies to both models; the cast expects one of the int items added in
            // the constructor.
            bAVArbG.setZeitraumVorteilBAV((int)cbZeitraumVorteilBAV.Value);
            bAVArbG2.setZeitraumVorteilBAV((int)cbZeitraumVorteilBAV.Value);
        }

        private void detailSVErsparnis_Click(object sender, EventArgs e)
        {
            // Unlike the calculation buttons, this dialog is not followed by a reload.
            DetailSVDaten detailSVDaten = new DetailSVDaten(bAVArbG, bAVArbG2);
            detailSVDaten.ShowDialog();
        }
    }
}
