/*
 * Lets the user edit one person's statutory health insurance data for one scenario situation: the
 * monthly contribution, the additional contribution rate, the sick pay entitlement and two
 * pension-related flags. Every edit is written straight into the KVNRDaten object or the person's
 * social insurance data, and fillGUI then redraws the controls from those objects. The constructor
 * and OnLoad capture the starting values first. OnFormClosing writes them back unless the dialog
 * ends with OK, so the live writes only persist on confirmation.
 */
using System;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

using Common_UI.Components;
using Common_UI.Components.Input;

using Common_UI.ApplicationImplementation.Base;

using Common_Base.Config;
using Common_Base.Enums;

using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Service.Input;

using Common_Base_Calc.Types.Enums;


using Common_UI.ButtonControls;
using Common_Base.Application;

using Common_UI.Util;

namespace Tool_UI.WELDEBEX.ApplicationFrames.Einkommen
{
    public partial class ErfassungGKV : UIDetailmasken
    {
        /// <summary>
        /// Target of the contribution and sick pay edits; it is only assigned by the parameterised
        /// constructor.
        /// </summary>
        readonly KVNRDaten kvnrDaten;
        readonly VIPA vipa;

        /// <summary>
        /// These three are readonly, so they can only be captured in the constructor, before any
        /// handler has run.
        /// </summary>
        readonly decimal beitragGKV_old;
        readonly decimal zusatzbeitragGKV_old;
        readonly bool anspruchKrankentageGeld_old;
        /// <summary>
        /// Selects which entry of the person's output service list fillGUI reads.
        /// </summary>
        readonly int indexSituation;

        /// <summary>
        /// Social insurance values captured on load, used only to undo the edits on cancel.
        /// </summary>
        private bool? anspruchGRV_old;
        private bool? vorversicherung_old;

        /// <summary>
        /// Fetched again on every fillGUI call, so it always reflects the current scenario.
        /// </summary>
        private IOutputKVNRService outputKvnrService;

        /// <summary>
        /// Without an application context, it returns before registering key handling, so the
        /// designer can build the form.
        /// </summary>
        public ErfassungGKV()
        {
            this.InitializeComponent();

            // Nur für VS Designer...
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.registerKeyEventHandler(this);
        }

        /// <summary>
        /// Chains to this() so the designer controls exist before the group box text is set with
        /// the person's label.
        /// </summary>
        public ErfassungGKV(KVNRDaten kvnrDaten, VIPA vipa, int indexSituation)
            : this()
        {
            // Nur für VS Designer...
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.kvnrDaten = kvnrDaten;
            this.vipa = vipa;
            this.gbGKV.Text = "Gesetzliche Kranken-/Pflegeversicherung - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            this.indexSituation = indexSituation;

            this.zusatzbeitragGKV_old = this.getKVNRDaten().getZusatzBeitragGKV();
            this.beitragGKV_old = this.getKVNRDaten().getBeitragGKV();
            this.anspruchKrankentageGeld_old = this.getKVNRDaten().isAnspruchKrankentageGeld();
        }

        public IOutputKVNRService getOutputKvnrService()
        {
            return this.outputKvnrService;
        }

        public KVNRDaten getKVNRDaten()
        {
            return this.kvnrDaten;
        }

        /// <summary>
        /// The flags are read before fillGUI because its Checked assignments can raise the radio
        /// handlers, which write into the same data.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // Nur für VS Designer...
            if (AppContextProvider.getApplicationContext() == null) return;

            this.anspruchGRV_old = this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.vorversicherung_old = this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            this.fillGUI();
            base.OnLoad(e);
        }

        /// <summary>
        /// Rebuilds every control from the data objects and is called again after each edit.
        /// </summary>
        protected virtual void fillGUI()
        {
            this.outputKvnrService = ((KVNRSzenario)this.Kunde.getSzenario()).getPersonendatenKVNR(vipa).getOutputKVNRServices()[indexSituation];

            Berufsgruppe? berufsgruppe = this.Kunde.getPerson(vipa).getBerufsgruppe();

            // The contribution is typed in only for the listed occupational groups, or for
            // self-employed people who are compulsory members; otherwise it comes read-only from
            // the calculation output.
            if (this.Kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.KOLONNE ||
                berufsgruppe == Berufsgruppe.ZEITUNGSZUSTELLER ||
                berufsgruppe == Berufsgruppe.GESCHAEFTSFUEHRER ||
                (this.getOutputKvnrService().getStatusGesetzlicheKrankenversicherung() == VersicherungsstatusGKVPV.PFLICHTMITGLIED && berufsgruppe == Berufsgruppe.SELBSTSTAENDIGE)
            )
            {
                this.neBeitragGKV.ReadOnly = false;
                // Stored as a yearly amount and shown per month, for example 2400 stored shows as
                // 200.
                this.neBeitragGKV.Value = getKVNRDaten().getBeitragGKV() / 12;

                pnlKrankentagegeld.Visible = true;
                rdbKrankentagegeldJA.Checked = this.getKVNRDaten().isAnspruchKrankentageGeld();
                rdbKrankentagegeldNEIN.Checked = !this.getKVNRDaten().isAnspruchKrankentageGeld();
            }
            else
            {
                this.neBeitragGKV.ReadOnly = true;
                this.neBeitragGKV.Value = getOutputKvnrService().getGKV().getBeitrag() / 12;

                pnlKrankentagegeld.Visible = false;
            }

            // A read-only field is skipped when tabbing.
            this.neBeitragGKV.TabStop = !this.neBeitragGKV.ReadOnly;

            this.neZusatzbeitrag.Value = getKVNRDaten().getZusatzBeitragGKV();

            // The ja/nein buttons share a panel and so exclude each other; only the ja button has
            // a handler, and it fires on both checking and unchecking.
            this.rdbAnspruchGRVJa.Checked = this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.rdbAnspruchGRVNein.Checked = !this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.rdbVorversicherungJa.Checked = this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            this.rdbVorversicherungNein.Checked = !this.Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
        }

        #region Event-Handling

        /// <summary>
        /// DialogResult is set before Close so OnFormClosing sees it and keeps the edits.
        /// </summary>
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
        /// Any close that was not confirmed with OK, including the window's close box, writes the
        /// values captured in the constructor and on load back into the data objects. This is needed because the
        /// validation and radio handlers already wrote the user's edits into it while the dialog
        /// was open.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                this.getKVNRDaten().setBeitragGKV(beitragGKV_old);
                this.getKVNRDaten().setZusatzBeitragGKV(zusatzbeitragGKV_old);
                this.getKVNRDaten().setAnspruchKrankentageGeld(anspruchKrankentageGeld_old);
                // The nullable values are null only if OnLoad never got past its guard, and
                // nothing is written back then.
                if (this.anspruchGRV_old.HasValue)
                    this.Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(this.anspruchGRV_old.Value);
                if (this.vorversicherung_old.HasValue)
                    this.Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(this.vorversicherung_old.Value);
            }
        }

        #endregion

        private void neBeitragGKV_Validated(object sender, EventArgs e)
        {
            // Converts the monthly entry back to a yearly amount, for example 150 entered is
            // stored as 1800. The refreshed field then shows 1800 / 12 = 150.
            this.getKVNRDaten().setBeitragGKV(this.neBeitragGKV.Value * 12);
            this.fillGUI();
        }

        private void neZusatzbeitrag_Validated(object sender, EventArgs e)
        {
            this.getKVNRDaten().setZusatzBeitragGKV((decimal)this.neZusatzbeitrag.Value);
            this.fillGUI();
        }

        private void rdbKrankentagegeldJA_CheckedChanged(object sender, EventArgs e)
        {
            // Also runs when nein is chosen, because that unchecks ja, so false is stored then.
            this.getKVNRDaten().setAnspruchKrankentageGeld(this.rdbKrankentagegeldJA.Checked);
            this.fillGUI();
        }

        private void infoKrankentagegeld_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEinkommenKrankengeld", "Prämie für Krankengeld", "Info");
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The file name is appended directly to the configured help path, so that path must
            // already end with a separator.
            ExternProzessStarter.openFile(ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + "KV-PV_Im-Ruhestand.pdf");
        }

        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
        {
            // Writes to the person directly, and OnFormClosing undoes this unless the dialog
            // closes with OK.
            this.Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(this.rdbAnspruchGRVJa.Checked);
            this.fillGUI();
        }

        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
        {
            this.Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(this.rdbVorversicherungJa.Checked);
            this.fillGUI();
        }
    }
}
