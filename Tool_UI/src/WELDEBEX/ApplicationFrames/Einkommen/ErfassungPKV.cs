/*
 * A dialog for editing the private health and long-term care contributions of the person chosen by
 * vipa and of their children, the tax-deductible share of those contributions, and two flags in
 * that person's social insurance data. The model holds annual amounts, and the inputs show monthly
 * ones: fillGUI divides by 12 and each Validated handler multiplies by 12. Every edit handler
 * first writes to the model and then calls fillGUI. fillGUI reloads the inputs and then, through
 * fillOutputValues, shows the totals the output service calculates for the situation at
 * indexSituation. The constructor takes a snapshot before the first fillGUI, and OnFormClosing
 * writes that snapshot back unless the dialog was closed with OK.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

//includes für component designer support
using System.ComponentModel;
using Infragistics.Win.Misc;
using Common_UI.Util;
using Common_UI.Components.Input;
using Common_Base.Enums;
using Common_Base.Config;
using Common_Base.Application;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Base;
using Tool_Core.KVNR.Service.Output;

namespace Tool_UI.WELDEBEX.ApplicationFrames.Einkommen
{
    /// <summary>
    /// Eingabemaske für Private KV
    /// </summary>
    public class ErfassungPKV : Common_UI.ApplicationImplementation.Base.UIDetailmasken 
    {
        /// <summary>
        /// Model being edited in place. Every setter call below writes straight into it, so changes
        /// are live while the dialog is open and OnFormClosing must undo them unless OK was chosen.
        /// </summary>
        private readonly KVNRDaten kvnrDaten;
        /// <summary>
        /// Owns the two flow layout managers created with it in InitializeComponent, and Dispose
        /// releases them through this container.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private UltraGroupBox gbKVPVPerson;
        private UltraLabel lblGesamtbeitrag;
        private CurrencyInput neBeitragsentlastungstarif;
        private UltraLabel label5;
        private CurrencyInput neBeitragTagegelder;
        private UltraLabel label3;
        protected CurrencyInput neBeitragKV;
        private UltraLabel label2;
        private UltraGroupBox gbKVPVKinder;
        private CurrencyInput neBeitragKVKinder;
        private UltraLabel label10;
        private UltraGroupBox gbGesamtbeitrag;
        private UltraLabel label1;
        private CurrencyInput neBeitragPV;
        private UltraLabel label11;
        private CurrencyInput neBeitragPVKinder;
        private UltraLabel label12;
        private UltraLabel label13;
        protected CurrencyInput neSteuerlichAbzugsfaehigerBeitrag;
        protected CurrencyInput naGesamtbeitrag;
        protected CurrencyInput naGesamtbeitragMitKinder;
        protected CurrencyInput naGesamtbeitragKinder;
        protected RadioButton rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent;
        protected RadioButton rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro;
        private UltraPanel flowLayoutPanel1;
        private UltraPanel flowLayoutPanel2;
        protected UltraLabel label9;
        protected UltraLabel label8;
        protected UltraLabel label7;
        /// <summary>
        /// Its Value is typed as object, so the Validated handler casts it to decimal before
        /// storing it.
        /// </summary>
        protected Common_UI.Components.Input.PercentageInput neSteuerlichAbzugsfaehigerSatz;
        /// <summary>
        /// Holds both the children group and the combined total group, so fillGUI hides both at
        /// once for a customer without children.
        /// </summary>
        private UltraPanel pnlKinder;
        
        /// <summary>
        /// Snapshot of the model taken once in the constructor, stored as annual amounts.
        /// OnFormClosing writes these back verbatim on any close other than OK.
        /// </summary>
        private readonly bool vorgabeSteuerlichAbzugsfaehigerBeitragInProzent_old;
        private readonly decimal beitragPrivateKV_old;
        private readonly decimal beitragPrivatePV_old;
        private readonly decimal beitragsentlastungstarif_old;
        private readonly decimal beitragTagegelder_old;
        /// <summary>
        /// The Pflegezusatzversicherung amount has no input field here but is still restored, so
        /// any change made to it through the model while the dialog is open is also discarded on
        /// cancel.
        /// </summary>
        private readonly decimal beitragPflegezusatzversicherung_old;
        private readonly decimal beitragPrivateKVKinder_old;
        private readonly decimal beitragPrivatePVKinder_old;
        private readonly decimal steuerlichAbzugsfaehigerSatz_old;
        private readonly decimal steuerlichAbzugsfaehigerBeitrag_old;
        private readonly bool anspruchGRV_old;
        private readonly bool vorversicherung_old;
        private UltraPanel panel1;
        private UltraPanel panel2;
        private UltraPanel panel3;
        private UltraPanel panel6;
        protected UltraPanel pnlBEST;
        /// <summary>
        /// Selects the person whose data is edited. It is used for the captions, for
        /// Kunde.getPerson and for the output service lookup.
        /// </summary>
        private readonly VIPA vipa;
        /// <summary>
        /// A position in the person's list of output services. fillOutputValues reads the
        /// calculated totals from the entry at this index.
        /// </summary>
        private readonly int indexSituation;
        public UltraGroupBox gbSteuerlichAbzugsfaehigerBeitrag;
        /// <summary>
        /// Holds the pension-entitlement and pre-insurance radio buttons and the info button. It is
        /// created with Visible false, and nothing in this class makes it visible.
        /// </summary>
        public UltraGroupBox groupBox1;
        private UltraPanel panel4;
        private UltraLabel label6;
        private RadioButton rdbVorversicherungNein;
        private RadioButton rdbVorversicherungJa;
        private UltraPanel panel7;
        private UltraLabel label14;
        private RadioButton rdbAnspruchGRVNein;
        private RadioButton rdbAnspruchGRVJa;
        protected Common_UI.ButtonControls.InfoButton infoButton1;
        private UltraLabel label15;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private UltraFlowLayoutManager ultraFlowLayoutManager2;

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="kvnrDaten"></param>
        /// <param name="vipa"></param>
        /// <param name="indexSituation"></param>
        public ErfassungPKV(KVNRDaten kvnrDaten, VIPA vipa, int indexSituation)
        {
            // Runs before the context check so the controls exist in both the runtime and the
            // design-time paths.
            this.InitializeComponent();
            // Without an application context (for example at design time), the dialog stops after
            // building controls. Fields stay unset and fillGUI is never called, so no model access
            // happens.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            this.registerKeyEventHandler(this);

            this.kvnrDaten = kvnrDaten;
            this.vipa = vipa;
            this.indexSituation = indexSituation;

            // Replaces the {0} placeholders that InitializeComponent puts into these captions with
            // the display text for vipa.
            this.gbKVPVPerson.Text = "Private Kranken-/Pflegeversicherung - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            this.lblGesamtbeitrag.Text = String.Format("Gesamtbeitrag {0} pro Monat", EnumTextPairProvider.getEnumTextPair(vipa).getText());

            this.gbGesamtbeitrag.Text = String.Format("Gesamtbeitrag - {0} und Kind(er)", EnumTextPairProvider.getEnumTextPair(vipa).getText());



            // Snapshots must be taken before fillGUI. Loading values into the controls can raise
            // CheckedChanged handlers that already write to the model, and a later snapshot would
            // capture those writes instead of the caller's values.
            this.vorgabeSteuerlichAbzugsfaehigerBeitragInProzent_old = kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.beitragPrivateKV_old = kvnrDaten.getBeitragPrivateKV();
            this.beitragPrivatePV_old = kvnrDaten.getBeitragPrivatePV();
            this.beitragsentlastungstarif_old = kvnrDaten.getBeitragsentlastungstarif();
            this.beitragTagegelder_old = kvnrDaten.getBeitragTagegelder();
            this.beitragPflegezusatzversicherung_old = kvnrDaten.getBeitragPflegezusatzversicherung();
            this.beitragPrivateKVKinder_old = kvnrDaten.getBeitragPrivateKVKinder();
            this.beitragPrivatePVKinder_old = kvnrDaten.getBeitragPrivatePVKinder();
            this.steuerlichAbzugsfaehigerSatz_old = kvnrDaten.getSteuerlichAbzugsfaehigerSatz();
            this.steuerlichAbzugsfaehigerBeitrag_old = kvnrDaten.getSteuerlichAbzugsfaehigerBeitrag();
            // These two flags are read from the person's social insurance data, not from
            // kvnrDaten, and OnFormClosing restores them through the same person object.
            this.anspruchGRV_old = Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.vorversicherung_old = Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();

            this.fillGUI();            
            
        }

        /// <summary>
        /// Konstruktor
        /// </summary>

        public ErfassungPKV()
        {
            // Only builds the controls. kvnrDaten stays null, so calling fillGUI on an instance
            // made this way fails on the first model access.
            InitializeComponent();
        }        

        #region Private Methods

        /// <summary>
        /// Füllt die GUI mit den nötigen Daten
        /// </summary>
        public void fillGUI()
        {            
           
            //Eingabe
            neBeitragKV.Value = kvnrDaten.getBeitragPrivateKV() / 12;
            // Decimal division keeps the fraction. For example, an annual 2,400 shows as 200, and
            // an annual 1,000 becomes 83.333…, which the input shows only as far as its format
            // allows.
            neBeitragPV.Value = kvnrDaten.getBeitragPrivatePV() / 12;
            neBeitragsentlastungstarif.Value = kvnrDaten.getBeitragsentlastungstarif() / 12;
            neBeitragTagegelder.Value = kvnrDaten.getBeitragTagegelder() / 12;
            neBeitragKVKinder.Value = kvnrDaten.getBeitragPrivateKVKinder() / 12;
            neBeitragPVKinder.Value = kvnrDaten.getBeitragPrivatePVKinder() / 12;
            // If this changes the button state, the percent button's CheckedChanged handler runs
            // and writes the same mode back to the model. It then calls fillGUI again, and that
            // nested pass changes nothing further.
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked = kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Checked = !kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            // Hiding the panel leaves the children amounts in the model, and fillOutputValues
            // still fills the children totals.
            pnlKinder.Visible = Kunde.isHatKinder();
            // Exactly one of rate and amount is editable. In percent mode the rate is an input and
            // the amount is computed; in euro mode the reverse holds. TabStop follows ReadOnly so
            // the read-only field is skipped when tabbing.
            this.neSteuerlichAbzugsfaehigerSatz.ReadOnly = !kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
            this.neSteuerlichAbzugsfaehigerBeitrag.ReadOnly = !this.neSteuerlichAbzugsfaehigerSatz.ReadOnly;
            // The rate is not scaled by 12, because a percentage is the same for a month and a
            // year.
            this.neSteuerlichAbzugsfaehigerSatz.Value = kvnrDaten.getSteuerlichAbzugsfaehigerSatz();
            this.neSteuerlichAbzugsfaehigerSatz.TabStop = !this.neSteuerlichAbzugsfaehigerSatz.ReadOnly;
            this.neSteuerlichAbzugsfaehigerBeitrag.TabStop = !this.neSteuerlichAbzugsfaehigerBeitrag.ReadOnly;
            // In euro mode this monthly figure stays as shown. In percent mode fillOutputValues
            // overwrites it a few steps later with the calculated value.
            this.neSteuerlichAbzugsfaehigerBeitrag.Value = kvnrDaten.getSteuerlichAbzugsfaehigerBeitrag() / 12;
            #region UI_HACK
            // Setting Checked here fires rdbAnspruchGRVJa_CheckedChanged and
            // rdbVorversicherungJa_CheckedChanged when the value changes. Those handlers call
            // fillGUI again, and the recursion ends once the controls already match the model and
            // no further change occurs.
            rdbAnspruchGRVJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            rdbAnspruchGRVNein.Checked = !Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            rdbVorversicherungJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            rdbVorversicherungNein.Checked = !Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            #endregion

            #region UI_HACK


            //Ausgabe
            fillOutputValues();
            #endregion
        }
        /// <summary>
        /// Called at the end of every fillGUI pass, so the read-only totals refresh after each
        /// edit. All values read here are annual and are shown divided by 12.
        /// </summary>
        protected virtual void fillOutputValues()
        {
            // Results come from the output service of the current person and situation, so the
            // scenario must be a KVNRSzenario, otherwise the cast throws. indexSituation must be a
            // valid index into that service list.
            IOutputKVNRService oService = ((KVNRSzenario)Kunde.getSzenario()).getPersonendatenKVNR(vipa).getOutputKVNRServices()[indexSituation];
            // In percent mode the amount is derived from the rate, so the calculated annual value
            // replaces the model value shown by fillGUI. In euro mode the entered amount is kept.
            if (rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked)
                neSteuerlichAbzugsfaehigerBeitrag.Value = oService.getSteuerlichAbzugsfaehigerBeitrag() / 12;
            // For example, a calculated annual total of 3,600 shows as 300 per month. The three
            // totals are for the person alone, for the children alone, and for both together.
            this.naGesamtbeitrag.Value = oService.getPKV().getGesamtbeitrag() / 12;
            this.naGesamtbeitragKinder.Value = oService.getPKV().getGesamtbeitrag_Kinder() / 12;
            this.naGesamtbeitragMitKinder.Value = oService.getPKV().getGesamtbeitrag_MitKinder() / 12;
        }

        #endregion Private Methods

        #region Events
        /// <summary>
        /// This is wired only on the percent button. Since the two buttons share a container, this
        /// event fires for both mode changes, so one handler covers both directions.
        /// </summary>
        private void rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent_CheckedChanged(object sender, EventArgs e)
        {
            // The model is written before fillGUI, so the refresh sets ReadOnly and TabStop for
            // the new mode and reads values calculated under it.
            this.kvnrDaten.setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Checked);
            this.fillGUI();
        }
        /// <summary>
        /// Validated fires after focus leaves a valid field. The monthly value is stored as an
        /// annual amount, then fillGUI brings in the recalculated totals.
        /// </summary>
        private void neBeitragKV_Validated(object sender, EventArgs e)
        {
            // For example, entering 250 stores 3,000, and fillGUI then shows 3,000 / 12 = 250
            // again. If the input keeps only two decimals, a shown 83.33 stores 999.96 when the
            // field is validated again, not the earlier 1,000.
            this.kvnrDaten.setBeitragPrivateKV(this.neBeitragKV.Value * 12);
            this.fillGUI();

        }

        /// <summary>
        /// Follows the same ×12 store and refresh as neBeitragKV_Validated. The Tagegelder,
        /// Beitragsentlastungstarif and children handlers below do the same for their own model
        /// values.
        /// </summary>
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

        private void neBeitragsentlastungstarif_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setBeitragsentlastungstarif(this.neBeitragsentlastungstarif.Value * 12);
            this.fillGUI();
        }

        /// <summary>
        /// The children inputs sit inside pnlKinder. When fillGUI hides that panel, they cannot
        /// take focus, so these two handlers do not run.
        /// </summary>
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
        /// The rate is stored unscaled. The control accepts at most 100 (see MaxValue).
        /// </summary>
        private void neSteuerlichAbzugsfaehigerSatz_Validated(object sender, EventArgs e)
        {
            this.kvnrDaten.setSteuerlichAbzugsfaehigerSatz((decimal)this.neSteuerlichAbzugsfaehigerSatz.Value);
            this.fillGUI();
        }
        private void neSteuerlichAbzugsfaehigerBeitrag_Validated(object sender, EventArgs e)
        {
            // Stored ×12 as an annual amount. This can only be edited in euro mode, because in
            // percent mode the field is read-only and is overwritten by the calculated value.
            this.kvnrDaten.setSteuerlichAbzugsfaehigerBeitrag(neSteuerlichAbzugsfaehigerBeitrag.Value * 12);
            this.fillGUI();
        }
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Setzt alte Werte zurück wenn die Erfassung mit Abbrechen verlassen wird
        /// </summary>
        /// <param name="e"></param>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any close other than OK, including the window close box, counts as cancel and rolls
            // the model back to the constructor snapshot. Setting DialogResult before Close in
            // btnOk_Click is what keeps the edits.
            if (this.DialogResult != DialogResult.OK)
            {
                // Writes the mode first, then the amounts and the two person flags. No fillGUI
                // follows, so the controls are not refreshed while the form closes.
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
                // The pension-entitlement and pre-insurance flags of the person's social insurance
                // data are restored here too, from the values read in the constructor.
                Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(this.anspruchGRV_old);
                Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(this.vorversicherung_old);
            }
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The help document name is appended directly to the configured path, so that path
            // must end with a directory separator.
            ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");
        }

        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
        {
            // This writes to the person's social insurance data instead of kvnrDaten, and these
            // values are not in the snapshot, so cancelling does not restore them. The containing
            // group box is created hidden.
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
            // Only the "ja" button is wired. Choosing "nein" unchecks "ja" in the shared panel,
            // which fires this handler with Checked false, so both choices reach the model.
            fillGUI();
        }

        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
        {
            // Works like the pension handler: only "ja" is wired, and selecting "nein" stores
            // false through the unchecking of "ja".
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
            fillGUI();
        }
        #endregion Events

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Only an explicit Dispose releases the container and the layout managers it holds.
            // The base class still runs in both cases.
            if( disposing )
            {
                if( components != null )
                    components.Dispose();
            }
            base.Dispose( disposing );
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.gbKVPVPerson = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragKV = new Common_UI.Components.Input.CurrencyInput();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.neBeitragPV = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragTagegelder = new Common_UI.Components.Input.CurrencyInput();
            this.pnlBEST = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragsentlastungstarif = new Common_UI.Components.Input.CurrencyInput();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.naGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.gbKVPVKinder = new Infragistics.Win.Misc.UltraGroupBox();
            this.naGesamtbeitragKinder = new Common_UI.Components.Input.CurrencyInput();
            this.neBeitragPVKinder = new Common_UI.Components.Input.CurrencyInput();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragKVKinder = new Common_UI.Components.Input.CurrencyInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.gbGesamtbeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.naGesamtbeitragMitKinder = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.gbSteuerlichAbzugsfaehigerBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro = new System.Windows.Forms.RadioButton();
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent = new System.Windows.Forms.RadioButton();
            this.neSteuerlichAbzugsfaehigerBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuerlichAbzugsfaehigerSatz = new Common_UI.Components.Input.PercentageInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlKinder = new Infragistics.Win.Misc.UltraPanel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbVorversicherungNein = new System.Windows.Forms.RadioButton();
            this.rdbVorversicherungJa = new System.Windows.Forms.RadioButton();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbAnspruchGRVNein = new System.Windows.Forms.RadioButton();
            this.rdbAnspruchGRVJa = new System.Windows.Forms.RadioButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbKVPVPerson)).BeginInit();
            this.gbKVPVPerson.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragKV)).BeginInit();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPV)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragTagegelder)).BeginInit();
            this.pnlBEST.ClientArea.SuspendLayout();
            this.pnlBEST.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsentlastungstarif)).BeginInit();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbKVPVKinder)).BeginInit();
            this.gbKVPVKinder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragKinder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPVKinder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragKVKinder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbGesamtbeitrag)).BeginInit();
            this.gbGesamtbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragMitKinder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbSteuerlichAbzugsfaehigerBeitrag)).BeginInit();
            this.gbSteuerlichAbzugsfaehigerBeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerlichAbzugsfaehigerBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerlichAbzugsfaehigerSatz)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlKinder.ClientArea.SuspendLayout();
            this.pnlKinder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(484, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(202, 14);
            this.lblTitel.Text = "Erfassung private Krankenversicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(258, 468);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(132, 468);
            this.btnOk.TabIndex = 14;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbKVPVPerson
            // 
            this.gbKVPVPerson.Controls.Add(this.flowLayoutPanel2);
            this.gbKVPVPerson.Location = new System.Drawing.Point(5, 38);
            this.gbKVPVPerson.Name = "gbKVPVPerson";
            this.gbKVPVPerson.Size = new System.Drawing.Size(470, 159);
            this.gbKVPVPerson.TabIndex = 1;
            this.gbKVPVPerson.Text = "Private Kranken-/Pflegeversicherung - {0}";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel3);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlBEST);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.panel6);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(6, 14);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(458, 139);
            this.flowLayoutPanel2.TabIndex = 0;
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.label2);
            this.panel1.ClientArea.Controls.Add(this.neBeitragKV);
            this.panel1.Location = new System.Drawing.Point(1, 4);
            this.panel1.Margin = new System.Windows.Forms.Padding(0, 0, 3, 3);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(457, 23);
            this.panel1.TabIndex = 32;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, -2);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(245, 22);
            this.label2.TabIndex = 7;
            this.label2.Text = "Beitrag Krankenversicherung pro Monat";
            // 
            // neBeitragKV
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragKV.Appearance = appearance1;
            this.neBeitragKV.AutoSize = false;
            this.neBeitragKV.Location = new System.Drawing.Point(357, 0);
            this.neBeitragKV.Name = "neBeitragKV";
            this.neBeitragKV.PromptChar = ' ';
            this.neBeitragKV.Size = new System.Drawing.Size(96, 22);
            this.neBeitragKV.TabIndex = 1;
            this.neBeitragKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragKV.Validated += new System.EventHandler(this.neBeitragKV_Validated);
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.neBeitragPV);
            this.panel2.ClientArea.Controls.Add(this.label11);
            this.panel2.Location = new System.Drawing.Point(1, 31);
            this.panel2.Margin = new System.Windows.Forms.Padding(0, 0, 3, 3);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(457, 23);
            this.panel2.TabIndex = 33;
            // 
            // neBeitragPV
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragPV.Appearance = appearance2;
            this.neBeitragPV.AutoSize = false;
            this.neBeitragPV.Location = new System.Drawing.Point(357, 0);
            this.neBeitragPV.Name = "neBeitragPV";
            this.neBeitragPV.PromptChar = ' ';
            this.neBeitragPV.Size = new System.Drawing.Size(96, 22);
            this.neBeitragPV.TabIndex = 2;
            this.neBeitragPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragPV.Validated += new System.EventHandler(this.neBeitragPV_Validated);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(0, -2);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(245, 22);
            this.label11.TabIndex = 19;
            this.label11.Text = "Beitrag Pflegeversicherung pro Monat";
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.label3);
            this.panel3.ClientArea.Controls.Add(this.neBeitragTagegelder);
            this.panel3.Location = new System.Drawing.Point(1, 58);
            this.panel3.Margin = new System.Windows.Forms.Padding(0, 0, 3, 3);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(457, 23);
            this.panel3.TabIndex = 34;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, -2);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(245, 22);
            this.label3.TabIndex = 11;
            this.label3.Text = "Beitrag Tagegelder pro Monat";
            // 
            // neBeitragTagegelder
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragTagegelder.Appearance = appearance3;
            this.neBeitragTagegelder.AutoSize = false;
            this.neBeitragTagegelder.Location = new System.Drawing.Point(357, 0);
            this.neBeitragTagegelder.Name = "neBeitragTagegelder";
            this.neBeitragTagegelder.PromptChar = ' ';
            this.neBeitragTagegelder.Size = new System.Drawing.Size(96, 22);
            this.neBeitragTagegelder.TabIndex = 3;
            this.neBeitragTagegelder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragTagegelder.Validated += new System.EventHandler(this.neBeitragTagegelder_Validated);
            // 
            // pnlBEST
            // 
            // 
            // pnlBEST.ClientArea
            // 
            this.pnlBEST.ClientArea.Controls.Add(this.label5);
            this.pnlBEST.ClientArea.Controls.Add(this.neBeitragsentlastungstarif);
            this.pnlBEST.Location = new System.Drawing.Point(1, 85);
            this.pnlBEST.Margin = new System.Windows.Forms.Padding(0, 0, 3, 3);
            this.pnlBEST.Name = "pnlBEST";
            this.pnlBEST.Size = new System.Drawing.Size(457, 23);
            this.pnlBEST.TabIndex = 35;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(0, -2);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(245, 22);
            this.label5.TabIndex = 15;
            this.label5.Text = "Beitrag Beitragsentlastungstarif pro Monat";
            // 
            // neBeitragsentlastungstarif
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragsentlastungstarif.Appearance = appearance4;
            this.neBeitragsentlastungstarif.AutoSize = false;
            this.neBeitragsentlastungstarif.Location = new System.Drawing.Point(357, 0);
            this.neBeitragsentlastungstarif.Name = "neBeitragsentlastungstarif";
            this.neBeitragsentlastungstarif.PromptChar = ' ';
            this.neBeitragsentlastungstarif.Size = new System.Drawing.Size(96, 22);
            this.neBeitragsentlastungstarif.TabIndex = 5;
            this.neBeitragsentlastungstarif.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragsentlastungstarif.Validated += new System.EventHandler(this.neBeitragsentlastungstarif_Validated);
            // 
            // panel6
            // 
            // 
            // panel6.ClientArea
            // 
            this.panel6.ClientArea.Controls.Add(this.naGesamtbeitrag);
            this.panel6.ClientArea.Controls.Add(this.lblGesamtbeitrag);
            this.panel6.Location = new System.Drawing.Point(1, 112);
            this.panel6.Margin = new System.Windows.Forms.Padding(0, 0, 3, 3);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(457, 23);
            this.panel6.TabIndex = 35;
            // 
            // naGesamtbeitrag
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitrag.Appearance = appearance5;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbeitrag.Location = new System.Drawing.Point(357, 0);
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(96, 22);
            this.naGesamtbeitrag.TabIndex = 6;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtbeitrag.TabStop = false;
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(0, -2);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(245, 22);
            this.lblGesamtbeitrag.TabIndex = 17;
            this.lblGesamtbeitrag.Text = "Gesamtbeitrag {0} pro Monat";
            // 
            // gbKVPVKinder
            // 
            this.gbKVPVKinder.Controls.Add(this.naGesamtbeitragKinder);
            this.gbKVPVKinder.Controls.Add(this.neBeitragPVKinder);
            this.gbKVPVKinder.Controls.Add(this.label13);
            this.gbKVPVKinder.Controls.Add(this.label12);
            this.gbKVPVKinder.Controls.Add(this.neBeitragKVKinder);
            this.gbKVPVKinder.Controls.Add(this.label10);
            this.gbKVPVKinder.Location = new System.Drawing.Point(0, 0);
            this.gbKVPVKinder.Margin = new System.Windows.Forms.Padding(0);
            this.gbKVPVKinder.Name = "gbKVPVKinder";
            this.gbKVPVKinder.Size = new System.Drawing.Size(470, 97);
            this.gbKVPVKinder.TabIndex = 2;
            this.gbKVPVKinder.Text = "Private Kranken-/Pflegeversicherung - Kind(er)";
            // 
            // naGesamtbeitragKinder
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitragKinder.Appearance = appearance6;
            this.naGesamtbeitragKinder.AutoSize = false;
            this.naGesamtbeitragKinder.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbeitragKinder.Location = new System.Drawing.Point(363, 70);
            this.naGesamtbeitragKinder.Name = "naGesamtbeitragKinder";
            this.naGesamtbeitragKinder.PromptChar = ' ';
            this.naGesamtbeitragKinder.ReadOnly = true;
            this.naGesamtbeitragKinder.Size = new System.Drawing.Size(96, 22);
            this.naGesamtbeitragKinder.TabIndex = 9;
            this.naGesamtbeitragKinder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtbeitragKinder.TabStop = false;
            // 
            // neBeitragPVKinder
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragPVKinder.Appearance = appearance7;
            this.neBeitragPVKinder.AutoSize = false;
            this.neBeitragPVKinder.Location = new System.Drawing.Point(363, 44);
            this.neBeitragPVKinder.Name = "neBeitragPVKinder";
            this.neBeitragPVKinder.PromptChar = ' ';
            this.neBeitragPVKinder.Size = new System.Drawing.Size(96, 22);
            this.neBeitragPVKinder.TabIndex = 8;
            this.neBeitragPVKinder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragPVKinder.Validated += new System.EventHandler(this.neBeitragPVKinder_Validated);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(6, 68);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(245, 22);
            this.label13.TabIndex = 11;
            this.label13.Text = "Gesamtbeitrag Kind(er) pro Monat";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(6, 42);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(245, 22);
            this.label12.TabIndex = 9;
            this.label12.Text = "Beitrag Pflegeversicherung pro Monat";
            // 
            // neBeitragKVKinder
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragKVKinder.Appearance = appearance8;
            this.neBeitragKVKinder.AutoSize = false;
            this.neBeitragKVKinder.Location = new System.Drawing.Point(363, 18);
            this.neBeitragKVKinder.Name = "neBeitragKVKinder";
            this.neBeitragKVKinder.PromptChar = ' ';
            this.neBeitragKVKinder.Size = new System.Drawing.Size(96, 22);
            this.neBeitragKVKinder.TabIndex = 7;
            this.neBeitragKVKinder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragKVKinder.Validated += new System.EventHandler(this.neBeitragKVKinder_Validated);
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(6, 16);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(245, 22);
            this.label10.TabIndex = 7;
            this.label10.Text = "Beitrag Krankenversicherung pro Monat";
            // 
            // gbGesamtbeitrag
            // 
            this.gbGesamtbeitrag.Controls.Add(this.naGesamtbeitragMitKinder);
            this.gbGesamtbeitrag.Controls.Add(this.label1);
            this.gbGesamtbeitrag.Location = new System.Drawing.Point(0, 98);
            this.gbGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.gbGesamtbeitrag.Name = "gbGesamtbeitrag";
            this.gbGesamtbeitrag.Size = new System.Drawing.Size(470, 46);
            this.gbGesamtbeitrag.TabIndex = 3;
            this.gbGesamtbeitrag.Text = "Gesamtbeitrag - {0} und Kind(er)";
            // 
            // naGesamtbeitragMitKinder
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitragMitKinder.Appearance = appearance9;
            this.naGesamtbeitragMitKinder.AutoSize = false;
            this.naGesamtbeitragMitKinder.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbeitragMitKinder.Location = new System.Drawing.Point(363, 18);
            this.naGesamtbeitragMitKinder.Name = "naGesamtbeitragMitKinder";
            this.naGesamtbeitragMitKinder.PromptChar = ' ';
            this.naGesamtbeitragMitKinder.ReadOnly = true;
            this.naGesamtbeitragMitKinder.Size = new System.Drawing.Size(96, 22);
            this.naGesamtbeitragMitKinder.TabIndex = 10;
            this.naGesamtbeitragMitKinder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtbeitragMitKinder.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(6, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(245, 22);
            this.label1.TabIndex = 7;
            this.label1.Text = "Gesamtbeitrag pro Monat";
            // 
            // gbSteuerlichAbzugsfaehigerBeitrag
            // 
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.neSteuerlichAbzugsfaehigerBeitrag);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.label9);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.neSteuerlichAbzugsfaehigerSatz);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.label8);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Controls.Add(this.label7);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Location = new System.Drawing.Point(3, 154);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.gbSteuerlichAbzugsfaehigerBeitrag.Name = "gbSteuerlichAbzugsfaehigerBeitrag";
            this.gbSteuerlichAbzugsfaehigerBeitrag.Size = new System.Drawing.Size(470, 97);
            this.gbSteuerlichAbzugsfaehigerBeitrag.TabIndex = 4;
            this.gbSteuerlichAbzugsfaehigerBeitrag.Text = "Steuerlich abzugsfähiger Beitrag";
            // 
            // rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro
            // 
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Location = new System.Drawing.Point(409, 19);
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Name = "rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro";
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Size = new System.Drawing.Size(55, 17);
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.TabIndex = 12;
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.TabStop = true;
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInEuro.Text = "in €";
            // 
            // rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent
            // 
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Location = new System.Drawing.Point(363, 19);
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Name = "rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent";
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Size = new System.Drawing.Size(59, 17);
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.TabIndex = 11;
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.TabStop = true;
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.Text = "in %";
            this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent.CheckedChanged += new System.EventHandler(this.rdbVorgabeSteuerlichAbzugsfaehigerBeitragInProzent_CheckedChanged);
            // 
            // neSteuerlichAbzugsfaehigerBeitrag
            // 
            this.neSteuerlichAbzugsfaehigerBeitrag.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerlichAbzugsfaehigerBeitrag.Appearance = appearance10;
            this.neSteuerlichAbzugsfaehigerBeitrag.AutoSize = false;
            this.neSteuerlichAbzugsfaehigerBeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neSteuerlichAbzugsfaehigerBeitrag.Location = new System.Drawing.Point(363, 70);
            this.neSteuerlichAbzugsfaehigerBeitrag.Name = "neSteuerlichAbzugsfaehigerBeitrag";
            this.neSteuerlichAbzugsfaehigerBeitrag.PromptChar = ' ';
            this.neSteuerlichAbzugsfaehigerBeitrag.ReadOnly = true;
            this.neSteuerlichAbzugsfaehigerBeitrag.Size = new System.Drawing.Size(96, 22);
            this.neSteuerlichAbzugsfaehigerBeitrag.TabIndex = 14;
            this.neSteuerlichAbzugsfaehigerBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerlichAbzugsfaehigerBeitrag.TabStop = false;
            this.neSteuerlichAbzugsfaehigerBeitrag.Validated += new System.EventHandler(this.neSteuerlichAbzugsfaehigerBeitrag_Validated);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(6, 68);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(278, 22);
            this.label9.TabIndex = 11;
            this.label9.Text = "steuerlich abzugsfähiger KV/PV-Beitrag";
            // 
            // neSteuerlichAbzugsfaehigerSatz
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerlichAbzugsfaehigerSatz.Appearance = appearance11;
            this.neSteuerlichAbzugsfaehigerSatz.AutoSize = false;
            this.neSteuerlichAbzugsfaehigerSatz.DataFilter = percentageDataFilter1;
            this.neSteuerlichAbzugsfaehigerSatz.Location = new System.Drawing.Point(363, 44);
            this.neSteuerlichAbzugsfaehigerSatz.Margin = new System.Windows.Forms.Padding(0);
            this.neSteuerlichAbzugsfaehigerSatz.MaskInput = "nnn.nn\\%";
            this.neSteuerlichAbzugsfaehigerSatz.MaxValue = ((object)(100));
            this.neSteuerlichAbzugsfaehigerSatz.Name = "neSteuerlichAbzugsfaehigerSatz";
            this.neSteuerlichAbzugsfaehigerSatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neSteuerlichAbzugsfaehigerSatz.PromptChar = ' ';
            this.neSteuerlichAbzugsfaehigerSatz.Size = new System.Drawing.Size(96, 22);
            this.neSteuerlichAbzugsfaehigerSatz.TabIndex = 13;
            this.neSteuerlichAbzugsfaehigerSatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerlichAbzugsfaehigerSatz.Validated += new System.EventHandler(this.neSteuerlichAbzugsfaehigerSatz_Validated);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 42);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(278, 22);
            this.label8.TabIndex = 9;
            this.label8.Text = "steuerlich abzugsfähiger %-Satz des KV-Beitrags";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(6, 16);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(316, 22);
            this.label7.TabIndex = 7;
            this.label7.Text = "Vorgabe des steuerlich abzugsfähigen KV-Beitrags";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKinder);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.gbSteuerlichAbzugsfaehigerBeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.groupBox1);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(5, 198);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(476, 262);
            this.flowLayoutPanel1.TabIndex = 1;
            // 
            // pnlKinder
            // 
            // 
            // pnlKinder.ClientArea
            // 
            this.pnlKinder.ClientArea.Controls.Add(this.gbKVPVKinder);
            this.pnlKinder.ClientArea.Controls.Add(this.gbGesamtbeitrag);
            this.pnlKinder.Location = new System.Drawing.Point(0, 4);
            this.pnlKinder.Margin = new System.Windows.Forms.Padding(0);
            this.pnlKinder.Name = "pnlKinder";
            this.pnlKinder.Size = new System.Drawing.Size(476, 146);
            this.pnlKinder.TabIndex = 3;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel4);
            this.groupBox1.Controls.Add(this.panel7);
            this.groupBox1.Controls.Add(this.infoButton1);
            this.groupBox1.Controls.Add(this.label15);
            this.groupBox1.Location = new System.Drawing.Point(3, 255);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(0, 6, 0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(470, 99);
            this.groupBox1.TabIndex = 34;
            this.groupBox1.Text = "Versicherungsstatus im Alter";
            this.groupBox1.Visible = false;
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.label6);
            this.panel4.ClientArea.Controls.Add(this.rdbVorversicherungNein);
            this.panel4.ClientArea.Controls.Add(this.rdbVorversicherungJa);
            this.panel4.Location = new System.Drawing.Point(9, 68);
            this.panel4.Margin = new System.Windows.Forms.Padding(0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(454, 22);
            this.panel4.TabIndex = 9;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(312, 22);
            this.label6.TabIndex = 5;
            this.label6.Text = "Erfüllung Vorversicherungszeit (9/10-Regelung)";
            // 
            // rdbVorversicherungNein
            // 
            this.rdbVorversicherungNein.Location = new System.Drawing.Point(399, 0);
            this.rdbVorversicherungNein.Name = "rdbVorversicherungNein";
            this.rdbVorversicherungNein.Size = new System.Drawing.Size(50, 22);
            this.rdbVorversicherungNein.TabIndex = 7;
            this.rdbVorversicherungNein.TabStop = true;
            this.rdbVorversicherungNein.Text = "nein";
            // 
            // rdbVorversicherungJa
            // 
            this.rdbVorversicherungJa.Location = new System.Drawing.Point(359, 0);
            this.rdbVorversicherungJa.Name = "rdbVorversicherungJa";
            this.rdbVorversicherungJa.Size = new System.Drawing.Size(48, 22);
            this.rdbVorversicherungJa.TabIndex = 6;
            this.rdbVorversicherungJa.TabStop = true;
            this.rdbVorversicherungJa.Text = "ja";
            this.rdbVorversicherungJa.CheckedChanged += new System.EventHandler(this.rdbVorversicherungJa_CheckedChanged);
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.label14);
            this.panel7.ClientArea.Controls.Add(this.rdbAnspruchGRVNein);
            this.panel7.ClientArea.Controls.Add(this.rdbAnspruchGRVJa);
            this.panel7.Location = new System.Drawing.Point(9, 42);
            this.panel7.Margin = new System.Windows.Forms.Padding(0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(454, 22);
            this.panel7.TabIndex = 1;
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(0, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(312, 22);
            this.label14.TabIndex = 5;
            this.label14.Text = "Anspruch auf gesetzliche Altersrente";
            // 
            // rdbAnspruchGRVNein
            // 
            this.rdbAnspruchGRVNein.Location = new System.Drawing.Point(399, 0);
            this.rdbAnspruchGRVNein.Name = "rdbAnspruchGRVNein";
            this.rdbAnspruchGRVNein.Size = new System.Drawing.Size(50, 22);
            this.rdbAnspruchGRVNein.TabIndex = 7;
            this.rdbAnspruchGRVNein.TabStop = true;
            this.rdbAnspruchGRVNein.Text = "nein";
            // 
            // rdbAnspruchGRVJa
            // 
            this.rdbAnspruchGRVJa.Location = new System.Drawing.Point(359, 0);
            this.rdbAnspruchGRVJa.Name = "rdbAnspruchGRVJa";
            this.rdbAnspruchGRVJa.Size = new System.Drawing.Size(48, 22);
            this.rdbAnspruchGRVJa.TabIndex = 6;
            this.rdbAnspruchGRVJa.TabStop = true;
            this.rdbAnspruchGRVJa.Text = "ja";
            this.rdbAnspruchGRVJa.CheckedChanged += new System.EventHandler(this.rdbAnspruchGRVJa_CheckedChanged);
            // 
            // infoButton1
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance12;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(342, 16);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 24;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(9, 16);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(290, 22);
            this.label15.TabIndex = 23;
            this.label15.Text = "Voraussetzungen für die Mitgliedschaft in der KVdR:";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            // 
            // ErfassungPKV
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(484, 497);
            this.Controls.Add(this.gbKVPVPerson);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "ErfassungPKV";
            this.Text = "ErfassungPKV";
            this.Titel = "Erfassung private Krankenversicherung";
            this.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbKVPVPerson, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbKVPVPerson)).EndInit();
            this.gbKVPVPerson.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragKV)).EndInit();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPV)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragTagegelder)).EndInit();
            this.pnlBEST.ClientArea.ResumeLayout(false);
            this.pnlBEST.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsentlastungstarif)).EndInit();
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbKVPVKinder)).EndInit();
            this.gbKVPVKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragKinder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragPVKinder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragKVKinder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbGesamtbeitrag)).EndInit();
            this.gbGesamtbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragMitKinder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbSteuerlichAbzugsfaehigerBeitrag)).EndInit();
            this.gbSteuerlichAbzugsfaehigerBeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerlichAbzugsfaehigerBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerlichAbzugsfaehigerSatz)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlKinder.ClientArea.ResumeLayout(false);
            this.pnlKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
