/*
 * Dialog for editing the statutory health and care insurance inputs of one person (vipa) in one
 * calculation situation. The constructor snapshots the current model values, and OnLoad calls
 * fillGUI, which reads the model and the situation's output service into the controls. Each
 * Validated or CheckedChanged handler writes its control straight into the model and then calls
 * fillGUI again, so the controls reflect the new state. On closing, the snapshots are written back
 * unless the dialog ended with OK. The contribution is held per year in the model and shown per
 * month.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.Misc;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;

namespace Tool_UI.KVNR.ApplicationFrames.Einkommen
{
    public partial class ErfassungGKV : UIDetailmasken
    {
        #region Felder

        /// <summary>
        /// The readonly _old fields are snapshots taken once in the constructor and used only to
        /// restore the model on close.
        /// </summary>
        private readonly KVNRDaten kvnrDaten;
        private readonly VIPA vipa;
        private readonly decimal beitragGKV_old;
        private readonly decimal zusatzbeitragGKV_old;
        private readonly Boolean anspruchKrankentageGeld_old;
        private readonly Boolean anspruchGRV_old;
        private readonly Boolean vorversicherung_old;
        /// <summary>
        /// Position in the list from getOutputKVNRServices that selects which situation's computed
        /// results this dialog shows.
        /// </summary>
        private readonly int indexSituation;

        /// <summary>
        /// Assigned in fillGUI, so getOutputKvnrService returns null until OnLoad has run.
        /// </summary>
        private IOutputKVNRService outputKvnrService;

        #endregion

        #region Konstruktoren

        public ErfassungGKV() {
            InitializeComponent();

            // Without an application context, for example in the designer, only the controls are
            // built.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// Chains to this() so the controls exist before gbGKV.Text is set; without a context every
        /// field keeps its default and OnFormClosing would write those defaults.
        /// </summary>
        public ErfassungGKV(KVNRDaten kvnrDaten1, VIPA vipa1, int indexSituation1) : this() {
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.kvnrDaten = kvnrDaten1;
            this.vipa = vipa1;

            // Replaces the whole designer text, including its {0} marker, with the label of the
            // selected person.
            gbGKV.Text = "Gesetzliche Kranken-/Pflegeversicherung - " + Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(vipa).getText();
            this.indexSituation = indexSituation1;
            this.zusatzbeitragGKV_old = getKVNRDaten().getZusatzBeitragGKV();
            this.beitragGKV_old = getKVNRDaten().getBeitragGKV();
            this.anspruchKrankentageGeld_old = getKVNRDaten().isAnspruchKrankentageGeld();
            this.anspruchGRV_old = this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.vorversicherung_old = this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
        }
        #endregion

        #region Getter / Setter

        public IOutputKVNRService getOutputKvnrService() {
            return this.outputKvnrService;
        }

        public KVNRDaten getKVNRDaten() {
            return this.kvnrDaten;
        }
        #endregion

        #region Initialisierungen

        /// <summary>
        /// fillGUI runs before base.OnLoad, so handlers of the Load event already see filled
        /// controls.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
                return;

            fillGUI();

            base.OnLoad(e);
        }

        /// <summary>
        /// Called again after every edit. Setting Checked raises CheckedChanged only when the value
        /// actually changes, so the nested calls stop once the radio buttons match the model.
        /// </summary>
        protected virtual void fillGUI() {
            this.outputKvnrService = ((KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(this.vipa).getOutputKVNRServices()[this.indexSituation];

            Berufsgruppe? berufsgruppe = this.Kunde.getPerson(vipa).getBerufsgruppe();
            // Students, pupils, trainees and self-employed people with GKV status
            // HauptberuflichSelbstaendiger enter their own contribution and Krankengeld answer.
            // Everyone else sees the computed contribution read-only, and the Krankengeld panel is
            // hidden.
            if (berufsgruppe == Berufsgruppe.STUDENT
                || berufsgruppe == Berufsgruppe.SCHUELER
                || berufsgruppe == Berufsgruppe.AZUBI
                || (this.getOutputKvnrService().getStatusGesetzlicheKrankenversicherung() == VersicherungsstatusGKVPV.HauptberuflichSelbstaendiger
                    && berufsgruppe == Berufsgruppe.SELBSTAENDIGER)) {
                this.neBeitragGKV.ReadOnly = false;
                // Annual model value shown as monthly: 2400 stored shows as 200.
                this.neBeitragGKV.Value = this.getKVNRDaten().getBeitragGKV() / 12;
                this.pnlKrankentagegeld.Visible = true;
                rdbKrankentagegeldJA.Checked = this.getKVNRDaten().isAnspruchKrankentageGeld();
                rdbKrankentagegeldNEIN.Checked = !this.getKVNRDaten().isAnspruchKrankentageGeld();
            } else {
                this.neBeitragGKV.ReadOnly = true;
                // The computed contribution from the output service is also annual and is divided
                // by 12 the same way.
                this.neBeitragGKV.Value = this.getOutputKvnrService().getGKV().getBeitrag() / 12;
                this.pnlKrankentagegeld.Visible = false;
            }
            // Read-only contribution field is skipped by Tab.
            this.neBeitragGKV.TabStop = !this.neBeitragGKV.ReadOnly;
            this.neZusatzbeitrag.Value = this.getKVNRDaten().getZusatzBeitragGKV();
            rdbAnspruchGRVJa.Checked = this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            rdbAnspruchGRVNein.Checked = !this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();

            rdbVorversicherungJa.Checked = this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            rdbVorversicherungNein.Checked = !this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
        }
        #endregion

        #region Event-Handling

        /// <summary>
        /// Setting DialogResult to OK before Close is what makes OnFormClosing keep the edited
        /// values.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e) {
            this.DialogResult = DialogResult.OK;

            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e) {
            this.DialogResult = DialogResult.Cancel;

            this.Close();
        }

        /// <summary>
        /// Anything other than OK, including closing the window directly, restores the values
        /// captured in the constructor, because the handlers write to the model while the dialog is
        /// still open. The pension and pre-insurance answers are restored as well.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e) {
            if (this.DialogResult != DialogResult.OK) {
                getKVNRDaten().setBeitragGKV(beitragGKV_old);
                getKVNRDaten().setZusatzBeitragGKV(zusatzbeitragGKV_old);
                getKVNRDaten().setAnspruchKrankentageGeld(anspruchKrankentageGeld_old);
                this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(anspruchGRV_old);
                this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(vorversicherung_old);
            }
        }

        private void neBeitragGKV_Validated(object sender, EventArgs e) {
            // Monthly entry back to annual: entering 150 stores 1800, which fillGUI then divides
            // again for display.
            getKVNRDaten().setBeitragGKV(this.neBeitragGKV.Value * 12);
            this.fillGUI();
        }

        private void neZusatzbeitrag_Validated(object sender, EventArgs e) {
            getKVNRDaten().setZusatzBeitragGKV((decimal)this.neZusatzbeitrag.Value);
            this.fillGUI();
        }

        /// <summary>
        /// Only the ja button is wired. Choosing nein unchecks ja in the same panel, which raises
        /// this handler with Checked false.
        /// </summary>
        private void rdbKrankentagegeldJA_CheckedChanged(object sender, EventArgs e) {
            getKVNRDaten().setAnspruchKrankentageGeld(rdbKrankentagegeldJA.Checked);
            this.fillGUI();
        }

        private void infoKrankentagegeld_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoEinkommenKrankengeld", "Prämie für Krankengeld", "Info");
        }


        private void infoButton1_Click(object sender, EventArgs e) {
            // File name is appended without a separator, so the configured help path has to end
            // with one.
            ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");

        }

        /// <summary>
        /// Writes to the person's social-insurance data rather than to KVNRDaten; nein works
        /// through this handler as in the Krankengeld pair.
        /// </summary>
        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e) {
            this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
            this.fillGUI();
        }

        /// <summary>
        /// Same pattern for the pre-insurance answer; OnFormClosing restores it unless the dialog
        /// ends with OK.
        /// </summary>
        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e) {
            this.Kunde.getPerson(this.vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
            this.fillGUI();
        }

        #endregion
    }
}
