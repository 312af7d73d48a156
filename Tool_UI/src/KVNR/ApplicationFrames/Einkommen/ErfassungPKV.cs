/*
 * Lets the user edit the monthly contribution amounts for person vipa and the children, and the
 * tax-deductible part, while kvnrDaten stores annual amounts. fillGUI divides by 12 for display,
 * and each Validated or CheckedChanged handler multiplies back by 12 where needed. Every handler
 * writes straight into kvnrDaten or the person's social-insurance data, then calls fillGUI to
 * refresh the inputs and, through fillOutputValues, the computed totals. Because edits are live,
 * the constructor snapshots the prior values and OnFormClosing writes them back unless the dialog
 * closes with DialogResult.OK.
 */
using System;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Enums;
using Common_Base.Config;

using Common_Base_Calc.Types.Enums;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.Util;
using Common_UI.ButtonControls;

using Tool_Core.KVNR.Model.SzenarioDaten;

using Infragistics.Win.Misc;
using Tool_Core.KVNR.Service.Output;

namespace Tool_UI.KVNR.ApplicationFrames.Einkommen
{
    public partial class ErfassungPKV : UIDetailmasken
    {
        /// <summary>
        /// Edited in place by every handler, so undo relies on the _old snapshot fields alone.
        /// </summary>
        private KVNRDaten kvnrDaten;
        /// <summary>
        /// Selects the person in base.Kunde and the output services, and supplies the text inserted
        /// into the titles.
        /// </summary>
        private VIPA vipa;

        /// <summary>
        /// Index into the list from getOutputKVNRServices; fillOutputValues reads the totals at
        /// this position.
        /// </summary>
        private int indexSituation;

        /// <summary>
        /// Snapshot of the model before editing, in the stored annual units, restored by
        /// OnFormClosing on any close other than OK.
        /// </summary>
        private bool vorgabeSteuerlichAbzugsfaehigerBeitragInProzent_old;
        private decimal beitragPrivateKV_old;
        private decimal beitragPrivatePV_old;
        private decimal beitragsentlastungstarif_old;
        private decimal beitragTagegelder_old;
        private decimal beitragPflegezusatzversicherung_old;
        private decimal beitragPrivateKVKinder_old;
        private decimal beitragPrivatePVKinder_old;
        private decimal steuerlichAbzugsfaehigerSatz_old;
        private decimal steuerlichAbzugsfaehigerBeitrag_old;
        private bool anspruchGRV_old;
        private bool vorversicherung_old;

        public ErfassungPKV(KVNRDaten kvnrDaten1, VIPA vipa1, int indexSituation1)
        {
            this.InitializeComponent();
            
            // Without an application context the constructor stops after building the controls,
            // leaving kvnrDaten and vipa null and skipping fillGUI.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            registerKeyEventHandler(this);

            kvnrDaten = kvnrDaten1;
            vipa = vipa1;
            this.indexSituation = indexSituation1;

            // Replaces the {0} placeholders set in the designer with vipa's text; the group box
            // title is concatenated, the two others use String.Format.
            this.gbKVPVPerson.Text = "Private Kranken-/Pflegeversicherung - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            this.lblGesamtbeitrag.Text = String.Format("Gesamtbeitrag {0} pro Monat", EnumTextPairProvider.getEnumTextPair(vipa).getText());
            this.gbGesamtbeitrag.Text = String.Format("Gesamtbeitrag - {0} und Kind(er)", EnumTextPairProvider.getEnumTextPair(vipa).getText());

            // The snapshot is taken before fillGUI, whose Checked assignments can raise the
            // CheckedChanged handlers that write to the model.
            this.vorgabeSteuerlichAbzugsfaehigerBeitragInProzent_old = this.kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.beitragPrivateKV_old = this.kvnrDaten.getBeitragPrivateKV();
            this.beitragPrivatePV_old = this.kvnrDaten.getBeitragPrivatePV();
            this.beitragsentlastungstarif_old = this.kvnrDaten.getBeitragsentlastungstarif();
            this.beitragTagegelder_old = this.kvnrDaten.getBeitragTagegelder();
            this.beitragPflegezusatzversicherung_old = this.kvnrDaten.getBeitragPflegezusatzversicherung();
            this.beitragPrivateKVKinder_old = this.kvnrDaten.getBeitragPrivateKVKinder();
            this.beitragPrivatePVKinder_old = this.kvnrDaten.getBeitragPrivatePVKinder();
            this.steuerlichAbzugsfaehigerSatz_old = this.kvnrDaten.getSteuerlichAbzugsfaehigerSatz();
            this.steuerlichAbzugsfaehigerBeitrag_old = this.kvnrDaten.getSteuerlichAbzugsfaehigerBeitrag();
            this.anspruchGRV_old = base.Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.vorversicherung_old = base.Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();

            fillGUI();
        }

        /// <summary>
        /// Only builds the controls; kvnrDaten stays null, so calling fillGUI on this instance
        /// throws a NullReferenceException.
        /// </summary>
        public ErfassungPKV()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Shows annual model values as monthly amounts, e.g. a stored 3,600 appears as 300, and
        /// the handlers multiply by 12 again. The percentage is the one input shown unscaled.
        /// </summary>
        public void fillGUI()
        {
            this.neBeitragKV.Value = this.kvnrDaten.getBeitragPrivateKV() / 12;
            this.neBeitragPV.Value = this.kvnrDaten.getBeitragPrivatePV() / 12;
            this.neBeitragsentlastungstarif.Value = this.kvnrDaten.getBeitragsentlastungstarif() / 12;
            this.neBeitragTagegelder.Value = this.kvnrDaten.getBeitragTagegelder() / 12;
            this.neBeitragPflegezusatzversicherung.Value = this.kvnrDaten.getBeitragPflegezusatzversicherung() / 12;
            this.neBeitragKVKinder.Value = this.kvnrDaten.getBeitragPrivateKVKinder() / 12;
            this.neBeitragPVKinder.Value = this.kvnrDaten.getBeitragPrivatePVKinder() / 12;

            // Setting the percent radio can raise its CheckedChanged handler, which stores the
            // same value and re-enters fillGUI; the nested call finds Checked unchanged, so the
            // recursion stops.
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked = this.kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Checked = !this.kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();

            // With no children the children inputs are hidden, but their stored values are left as
            // they are.
            this.pnlKinder.Visible = base.Kunde.isHatKinder();
            
            // Exactly one tax input is editable: in percent mode the rate is editable and the
            // amount read-only, in euro mode the reverse. TabStop follows ReadOnly so tabbing
            // skips the locked one.
            this.neSteuerlichAbzugsfaehigerSatz.ReadOnly = !this.kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.neSteuerlichAbzugsfaehigerBeitrag.ReadOnly = !this.neSteuerlichAbzugsfaehigerSatz.ReadOnly;

            this.neSteuerlichAbzugsfaehigerSatz.Value = this.kvnrDaten.getSteuerlichAbzugsfaehigerSatz();
            this.neSteuerlichAbzugsfaehigerSatz.TabStop = !this.neSteuerlichAbzugsfaehigerSatz.ReadOnly; // wenn ReadOnly dann kein Tabstop
            this.neSteuerlichAbzugsfaehigerBeitrag.TabStop = !this.neSteuerlichAbzugsfaehigerBeitrag.ReadOnly; // wenn ReadOnly dann kein Tabstop
            // The stored amount shown here is overwritten by the computed one in fillOutputValues
            // when percent mode is on.
            this.neSteuerlichAbzugsfaehigerBeitrag.Value = this.kvnrDaten.getSteuerlichAbzugsfaehigerBeitrag() / 12;

            // Each Nein radio is set to the inverse of its Ja partner, so exactly one of each pair
            // is checked.
            rdbAnspruchGRVJa.Checked = base.Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            rdbAnspruchGRVNein.Checked = !rdbAnspruchGRVJa.Checked;
            rdbVorversicherungJa.Checked = base.Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            rdbVorversicherungNein.Checked = !rdbVorversicherungJa.Checked;

            this.fillOutputValues();
        }

        /// <summary>
        /// Reads the computed results for vipa at indexSituation; the scenario must be a
        /// KVNRSzenario or the cast throws. All values are annual and are shown divided by 12.
        /// </summary>
        protected virtual void fillOutputValues()
        {
            IOutputKVNRService outputKVNRService = ((KVNRSzenario)base.Kunde.getSzenario()).getPersonendatenKVNR(this.vipa).getOutputKVNRServices()[this.indexSituation];

            // In euro mode the amount the user typed stays in the field; only percent mode shows
            // the amount derived from the rate.
            if (this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked)
            {
                this.neSteuerlichAbzugsfaehigerBeitrag.Value = outputKVNRService.getSteuerlichAbzugsfaehigerBeitrag() / 12; 
            }
            
            this.naGesamtbeitrag.Value = outputKVNRService.getPKV().getGesamtbeitrag() / 12;
            this.naGesamtbeitragKinder.Value = outputKVNRService.getPKV().getGesamtbeitrag_Kinder() / 12;
            this.naGesamtbeitragMitKinder.Value = outputKVNRService.getPKV().getGesamtbeitrag_MitKinder() / 12;
        }

        /// <summary>
        /// Only this radio has a handler. Choosing "in €" unchecks it, which also raises this
        /// event, so both directions update the model here.
        /// </summary>
        private void rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent_CheckedChanged(object sender, EventArgs e)
        {
            this.kvnrDaten.setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked);
            
            this.fillGUI();
        }

        /// <summary>
        /// Converts the monthly entry to the annual model value, e.g. 250 entered stores 3,000,
        /// then refreshes so the totals follow.
        /// </summary>
        private void neBeitragKV_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragPrivateKV( this.neBeitragKV.Value * 12);
            this.fillGUI();
        }

        private void neBeitragPV_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragPrivatePV(this.neBeitragPV.Value * 12);
            this.fillGUI();
        }

        private void neBeitragTagegelder_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragTagegelder(this.neBeitragTagegelder.Value * 12);
            this.fillGUI();
        }

        private void neBeitragPflegezusatzversicherung_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragPflegezusatzversicherung(this.neBeitragPflegezusatzversicherung.Value * 12);
            this.fillGUI();
        }

        private void neBeitragsentlastungstarif_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragsentlastungstarif(this.neBeitragsentlastungstarif.Value * 12);
            this.fillGUI();
        }
        
        private void neBeitragKVKinder_Validated(object sender, EventArgs e)
        {
           this.kvnrDaten.setBeitragPrivateKVKinder(this.neBeitragKVKinder.Value * 12);
           this.fillGUI();
        }

        private void neBeitragPVKinder_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragPrivatePVKinder(this.neBeitragPVKinder.Value * 12);
            this.fillGUI();
        }

        /// <summary>
        /// The rate is stored as entered, without the ×12 scaling; the designer limits it to 100
        /// with a two-decimal mask.
        /// </summary>
        private void neSteuerlichAbzugsfaehigerSatz_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setSteuerlichAbzugsfaehigerSatz((decimal)this.neSteuerlichAbzugsfaehigerSatz.Value);
            
            this.fillGUI();
        }

        /// <summary>
        /// Reached only while the amount is editable, i.e. in euro mode; monthly input is stored as
        /// annual.
        /// </summary>
        private void neSteuerlichAbzugsfaehigerBeitrag_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setSteuerlichAbzugsfaehigerBeitrag(this.neSteuerlichAbzugsfaehigerBeitrag.Value * 12);
            
            this.fillGUI();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult must be OK before Close so that OnFormClosing keeps the live edits
            // instead of restoring the snapshot.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Cancel leads OnFormClosing to write the snapshot back into the model.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Any close without DialogResult.OK, including the title bar X or Escape, restores the
        /// snapshot, including the two social-insurance flags set by the GRV and Vorversicherung
        /// radio buttons.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                // Snapshot values are already annual, so they are written back unscaled; the
                // controls are not refilled since the form is closing.
                this.kvnrDaten.setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(this.vorgabeSteuerlichAbzugsfaehigerBeitragInProzent_old);

                this.kvnrDaten.setBeitragPrivateKV(this.beitragPrivateKV_old);
                this.kvnrDaten.setBeitragPrivatePV(this.beitragPrivatePV_old);
                this.kvnrDaten.setBeitragsentlastungstarif(this.beitragsentlastungstarif_old);
                this.kvnrDaten.setBeitragTagegelder(this.beitragTagegelder_old);
                this.kvnrDaten.setBeitragPflegezusatzversicherung(this.beitragPflegezusatzversicherung_old);
                this.kvnrDaten.setBeitragPrivateKVKinder(this.beitragPrivateKVKinder_old);
                this.kvnrDaten.setBeitragPrivatePVKinder(this.beitragPrivatePVKinder_old);
                this.kvnrDaten.setSteuerlichAbzugsfaehigerSatz(this.steuerlichAbzugsfaehigerSatz_old);
                this.kvnrDaten.setSteuerlichAbzugsfaehigerBeitrag(this.steuerlichAbzugsfaehigerBeitrag_old);
                base.Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(this.anspruchGRV_old);
                base.Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(this.vorversicherung_old);
            }
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The file name is appended directly to the configured path, so that path must end
            // with a directory separator.
            ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");
        }

        /// <summary>
        /// Rdb AnspruchGRVNein has no handler; checking it unchecks Ja, which raises this event and
        /// stores false.
        /// </summary>
        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
        {
            base.Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
            fillGUI();
        }

        /// <summary>
        /// As with the GRV pair, unchecking Ja through its Nein partner also lands here and stores
        /// false.
        /// </summary>
        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
        {
            base.Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
            fillGUI();
        }
    }
}
