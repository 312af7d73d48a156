/*
 * A user control that shows, for the person picked by vipa, the monthly income need when unable to
 * work, the statutory disability pensions, existing private cover and the remaining gap, each for
 * occupational, partial and full incapacity. setData must run first: it stores vipa and calls
 * fillGUI. fillGUI rebuilds the biometrics and statutory-pension services, divides their yearly
 * amounts by 12 into the fields and feeds the same figures to the chart. Each edit handler
 * multiplies the monthly entry by 12, stores it in the person's biometrics data and calls fillGUI
 * again, so stored values are always yearly and displayed values always monthly.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using System.Windows.Forms;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_Core.Model.Adapter.Biometrie.Input;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using Common_Base.Charting;
using Common_Core.Model.Adapter.GRV.Input;

namespace Common_UI.CustomControls.Biometrie
{
    public partial class Versorgungsbedarf : UIBasisControl
    {
        /// <summary>
        /// Re-entry guard for fillGUI. Setting Checked or Value inside fillGUI can raise the change
        /// handlers below, which call fillGUI again; while this is true those nested calls return
        /// at once.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Selects which person of the customer every read and write in this control goes to; it
        /// stays null until setData runs.
        /// </summary>
        private VIPA vipa;

        public Versorgungsbedarf()
        {
            InitializeComponent();
            this.setVisualStyle(); 
            // Without an application context the chart setup is skipped and only the laid-out
            // controls remain.
            if (AppContextProvider.getApplicationContext() == null) 
            {
                return;
            }
            InitializeChart();
        }

        private void InitializeChart()
        {
            cylinderStackColumnChart3DbuVersorgungsbedarf1.setChart();
        }

        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            this.fillGUI();
        }

        public override void fillGUI()
        {
            if (updating){
                return;
            }
            updating = true;

            // Services are created on every refresh, so the output always reflects the values just
            // written by the handlers.
            IBiometriedaten biometriedaten = Kunde.getPerson(vipa).getBiometriedaten();
            IInputBiometrie inputBiometrieLogic = new Common_Core.Model.Adapter.Biometrie.Input.InputBiometrie(Kunde,vipa);
            Common_Core.Model.Adapter.Biometrie.Biometrieservice biometrieservice = new Common_Core.Model.Adapter.Biometrie.Biometrieservice(inputBiometrieLogic);
            IOutputBiometrie outputBiometrieLogic = biometrieservice.getOutputBiometrie();
            
            // Monthly wage after income tax times 12, e.g. 2,500 becomes 30,000, which is then
            // passed on to get the current year's net labour income.
            decimal arbeitseinkommen_Bruttojahr_Ist = ModulEinkommen.getNettoLohnNachLohnsteuer(Kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            decimal arbeitseinkommen_NettoJahr_Ist = ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(Kunde, vipa, arbeitseinkommen_Bruttojahr_Ist);
            
            // The chart is hidden only when all three are zero: lifetime labour income from the
            // calculation year to the pension-start year, current yearly net income, and the
            // stored need.
            if ((ModulEinkommen.getLebensArbeitseinkommen(Kunde, vipa, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), Kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear()) == 0) &&
                (arbeitseinkommen_NettoJahr_Ist == 0) &&
                (biometriedaten.getBuBedarf() == 0))
            {
                cylinderStackColumnChart3DbuVersorgungsbedarf1.Visible = false;
            }
            else
            {
                cylinderStackColumnChart3DbuVersorgungsbedarf1.Visible = true;
            }

            #region Prüfung, ob GRV-Daten vorhanden sind

            // With no statutory pension the chart gets zeros for the three statutory series, and
            // the three statutory fields are not written, so they keep what they showed before.
            if (Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                ZaldeNor.GRV.Input.IInputGRV inputGRVLogic = new InputGRV(Kunde, vipa);
                Common_Core.Model.Adapter.GRV.GRVService grvService = new Common_Core.Model.Adapter.GRV.GRVService(inputGRVLogic);
                ZaldeNor.GRV.Output.IOutputGRV grvauto = grvService.getOutputGRV();

                // Yearly pensions become monthly, e.g. 14,400 a year shows as 1,200.
                naRentenhoeheteilweiseBU.Value = grvauto.getRentenhoeheteilweiseBU()
                        / 12;
                naTeilweiseErwerbsminderungsrente.Value = grvauto.getTeilweiseErwerbsminderungsrente()
                        / 12;
                naVolleErwerbsminderungsrente.Value = grvauto.getVolleErwerbsminderungsrente()
                        / 12;
                
                // Eight series in this order: three statutory pensions, existing occupational and
                // incapacity cover, then the three gaps.
                cylinderStackColumnChart3DbuVersorgungsbedarf1.setData(grvauto.getRentenhoeheteilweiseBU()
                                                             / 12,
                                                         grvauto.getTeilweiseErwerbsminderungsrente()
                                                             / 12,
                                                         grvauto.getVolleErwerbsminderungsrente()
                                                             / 12,
                                                             Kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungBU() / 12,
                                                             Kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungEU() / 12,
                                                         outputBiometrieLogic.getLueckeBU() / 12,
                                                         outputBiometrieLogic.getLueckeTeilweiseEU()
                                                         / 12,
                                                         outputBiometrieLogic.getLueckeVolleEU()
                                                         / 12);
            } else {
                cylinderStackColumnChart3DbuVersorgungsbedarf1.setData(0,0,0,
                                                             Kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungBU() / 12,
                                                             Kunde.getPerson(vipa).getBiometriedaten().getBestehendeAbsicherungEU() / 12,
                outputBiometrieLogic.getLueckeBU() / 12,
                outputBiometrieLogic.getLueckeTeilweiseEU()
                / 12,
                outputBiometrieLogic.getLueckeVolleEU()
                / 12);
            }


            #endregion

            // The label prefix depends on the person's occupational group.
            lblNettoArbeitseinkommen.Text = string.Format("{0} pro Monat", ModulEinkommen.getTextNettoarbeitseinkommen(Kunde.getPerson(vipa).getBerufsgruppe()));
            naNettoArbeitseinkommenAktuellesJahr.Value = arbeitseinkommen_NettoJahr_Ist / 12;
            // The chosen mode decides which figure is stored and which is derived. In euro mode
            // the stored yearly need is shown (24,000 shows as 2,000) and the percentage comes
            // from the calculation; in percent mode the reverse. Only the stored figure's field is
            // editable.
            if (biometriedaten.getBUVorgabeAbsicherungsbedarf() == VorgabeAbsicherungsbedarf.Euro) {
                rdbEuro.Checked = true;
                rdbProzent.Checked = false;
                neBUBedarf.Value = biometriedaten.getBuBedarf() / 12;
                neBUBedarfProzent.Value = outputBiometrieLogic.getBuBedarfProzent();
                neBUBedarf.ReadOnly = false;
                neBUBedarfProzent.ReadOnly = true;
            } else {
                rdbEuro.Checked = false;
                rdbProzent.Checked = true;
                neBUBedarf.Value = outputBiometrieLogic.getBuBedarf() / 12;
                neBUBedarfProzent.Value = biometriedaten.getBuBedarfProzent();
                neBUBedarf.ReadOnly = true;
                neBUBedarfProzent.ReadOnly = false;
            }
            // Tab stops follow editability, so tabbing skips the derived field.
            neBUBedarf.TabStop = !neBUBedarf.ReadOnly;
            neBUBedarfProzent.TabStop = !neBUBedarfProzent.ReadOnly;
            // The calculated need is the same for all three degrees, so one value fills the three
            // columns.
            naBUBedarf_vollerwerbsunfaehig.Value = naBUBedarf_teilwerwerbsunfaehig.Value = naBUBedarf_Berufsunfaehig.Value = outputBiometrieLogic.getBuBedarf() / 12;
            // Existing occupational cover appears in three fields, one of them the editable entry;
            // existing incapacity cover appears in two.
            naBestehendeAbsicherungBU_vollerwerbsunfaehig.Value = naBestehendeAbsicherungBU_teilwerwerbsunfaehig.Value = neBestehendeAbsicherungBU.Value = biometriedaten.getBestehendeAbsicherungBU() / 12;
            naBestehendeAbsicherungEU.Value = neBestehendeAbsicherungEU.Value = biometriedaten.getBestehendeAbsicherungEU() / 12;
            naLueckeBU.Value = outputBiometrieLogic.getLueckeBU() / 12;
            naLueckeTeilweiseEU.Value = outputBiometrieLogic.getLueckeTeilweiseEU() / 12;
            naLueckeVolleEU.Value = outputBiometrieLogic.getLueckeVolleEU() / 12;
            updating = false;
        }

        /// <summary>
        /// Only rdbProzent has a handler. Checking "in €" unchecks it, so this runs for both
        /// choices. It stores the mode and refreshes the panel.
        /// </summary>
        private void rdbProzent_CheckedChanged(Object sender, EventArgs e)
        {
            if (rdbProzent.Checked) {
                Kunde.getPerson(vipa).getBiometriedaten().setBUVorgabeAbsicherungsbedarf(VorgabeAbsicherungsbedarf.Prozent);
            } else {
                Kunde.getPerson(vipa).getBiometriedaten().setBUVorgabeAbsicherungsbedarf(VorgabeAbsicherungsbedarf.Euro);
            }
            this.fillGUI();
        }

        /// <summary>
        /// Wired to both ValueChanged and Validated, so it runs on each spin step as well as on
        /// leaving the field. fillGUI then runs twice, once inside setBuBedarfProzent and once
        /// here.
        /// </summary>
        private void neBUBedarfProzent_Validated(Object sender, EventArgs e)
        {
            setBuBedarfProzent();
            this.fillGUI();
        }

        private void setBuBedarfProzent()
        {
            Kunde.getPerson(vipa).getBiometriedaten()
                .setBuBedarfProzent((decimal)(neBUBedarfProzent.Value));
            this.fillGUI();
        }

        /// <summary>
        /// The monthly entry is stored yearly, e.g. 1,500 becomes 18,000. The field is read-only in
        /// percent mode, so this only takes user input in euro mode.
        /// </summary>
        private void neBUBedarf_Validated(Object sender, EventArgs e)
        {
            Kunde.getPerson(vipa).getBiometriedaten()
                .setBuBedarf(neBUBedarf.Value * 12);
            this.fillGUI();
        }

        private void neBestehendeAbsicherungBU_Validated(object sender, System.EventArgs e)
        {
            Kunde.getPerson(vipa).getBiometriedaten().setBestehendeAbsicherungBU(neBestehendeAbsicherungBU.Value * 12);
            this.fillGUI();
        }

        private void neBestehendeAbsicherungEU_Validated(object sender, System.EventArgs e)
        {
            Kunde.getPerson(vipa).getBiometriedaten().setBestehendeAbsicherungEU(neBestehendeAbsicherungEU.Value * 12);
            this.fillGUI();
        }

        /// <summary>
        /// Opens the statutory-pension entry dialog for this person and then refreshes the panel.
        /// </summary>
        private void calcGRV_Click(object sender, EventArgs e)
        {
            bool existiertSchonGRV = Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa);

            // When the person has no statutory pension yet, one is created first so the dialog has
            // something to edit.
            if (!existiertSchonGRV)
            {
                Kunde.getVersorgungssituation().fillGesetzlicheRenten(vipa);
            }

            ErfassungGRV grv = new ErfassungGRV(vipa, false);
            DialogResult result = grv.ShowDialog(this);
            // Cancelling removes only a pension created just above; a pension that existed before
            // is kept.
            if (result == DialogResult.Cancel && !existiertSchonGRV)
            {
                Kunde.getVersorgungssituation().removeGesetzlicheRenten(vipa);
            }

            this.fillGUI();
        }
    }
}
