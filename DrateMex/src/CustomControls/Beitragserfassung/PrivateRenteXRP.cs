/*
 * Shows and edits the premium settings of one private pension contract: the monthly and single
 * premiums, contribution dynamics, a shortened payment term, the FENTATIA fund share and a free
 * fund. setData stores the VersorgungswegRente model and calls fillGUI, which copies model values
 * into the controls and recomputes labels, scaling, enabled states and the hint text. The input
 * handlers each write one control value into the model and call fillGUI again, so the derived
 * gross, tax and net figures refresh after every edit. The updating flag is the shared state that
 * stops fillGUI's own control writes from feeding back into the model. setData must run before the
 * user can edit anything, because the handlers dereference rente.
 */
using DrateMex.Common;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Util;
using ZaldeNor.Zeitdaten.Input;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using BriroBex.Common;
using SyraNor.Quotes.QuariNia;
using EvnoTo.INVEST.Model.Types.Enums;
using EvnoTo.Common;

namespace DrateMex.CustomControls.Beitragserfassung {
    public class PrivateRenteXRP : UIBasisControl {

        /// <summary>
        /// Both values stay at 0 until setData runs; nothing in this control changes them
        /// afterwards.
        /// </summary>
        private int anzahlZahlungenEndjahr;
        private int aufschubdauer;

        private Common_UI.Components.Input.CurrencyInput neBeitragProMonat;
        private Infragistics.Win.Misc.UltraLabel lblBeitragProMonat;
        private Common_UI.Components.Input.CurrencyInput neEinmalbeitrag;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragProMonat;
        private Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
        private Common_UI.Components.Input.CurrencyInput naSteuerErsparnis;
        private Infragistics.Win.Misc.UltraPanel pnlEinmalbeitrag;
        private Infragistics.Win.Misc.UltraPanel pnlGesamt;
        private Infragistics.Win.Misc.UltraPanel pnlNettobeitrag;
        /// <summary>
        /// Its items come from BeitragsdynamikStateHandler.fillCombo in setData, not from the
        /// designer.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsdynamik;
        /// <summary>
        /// Its items are int years added in fillGUI; the list is empty whenever shortening is off.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsZahlungsdauer;
        private Infragistics.Win.Misc.UltraLabel label4;
        private System.Windows.Forms.RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN;
        private System.Windows.Forms.RadioButton rdbBeitragsZahlungsdauerKuerzenJA;
        private Infragistics.Win.Misc.UltraLabel label5;
        /// <summary>
        /// The model every input handler writes to; it is null until setData assigns it.
        /// </summary>
        private Common_Core.Model.SzenarioDaten.VersorgungswegRente rente;
        private Infragistics.Win.Misc.UltraPanel pnlSteuerersparnis;
        private Infragistics.Win.Misc.UltraLabel lblGesamtbeitrag;
        private Common_UI.Components.Input.CurrencyInput naGesamtErstesJahr;
        private Infragistics.Win.Misc.UltraLabel lblEinmalbeitrag;

        /// <summary>
        /// Kennzeichnet gerade am  aktualisieren, dient dazu Registrierungen zu unterbinden
        /// </summary>
        private bool updating = false;
        private Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
        private Common_UI.Components.Input.CurrencyInput naNettobeitrag;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor ddlFreierFond;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitrag;
        private Infragistics.Win.Misc.UltraGroupBox grpOptionen;
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsNein;
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsJa;
        /// <summary>
        /// InitializeComponent sets an "nnn\%" mask and a MaxValue of 100 on this field, and its
        /// handler casts Value to decimal before storing it.
        /// </summary>
        private Common_UI.Components.Input.PercentageInput neFENTATIAAnteil;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAAnteil;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel pnlFENTATIAAnteil;
        private Infragistics.Win.Misc.UltraPanel pnlZahlungsDauerAbkuerzen;
        private Infragistics.Win.Misc.UltraPanel pnlZahlungsdauer;
        private Infragistics.Win.Misc.UltraPanel pnlDynamik;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraPanel pnlFreierFond;
        private InfoButton infoBeitragszahlungsdauer;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public PrivateRenteXRP() {
            // Has to run first, because it creates the controls that the next lines and setData
            // use.
            InitializeComponent();
            registerKeyEventHandler(this);
            base.setVisualStyle();

            // Binds the fund list as key/value pairs, so the combo Value is the key and the
            // display shows the value.
            ddlFreierFond.DataSource = new BindingSource(ValberelFund.getFunds(Produktauswahl.GNP), null);
            ddlFreierFond.ValueMember = "Key";
            ddlFreierFond.DisplayMember = "Value";

        }

        /// <summary>
        /// Setzt das VersorgungswegRente-Objekt und die Daten.
        /// </summary>
        /// <param name="rente"></param>
        /// <param name="aufschubdauer"></param>
        /// <param name="anzahlZahlungenEndjahr"></param>
        public void setData(Common_Core.Model.SzenarioDaten.VersorgungswegRente rente, int aufschubdauer, int anzahlZahlungenEndjahr)
        {
            // Must run before any event handler fires, because every handler writes to rente and
            // fillGUI reads it without a null check.
            this.rente = rente;
            // The deferral and payment-count values are not used for display; fillGUI only passes
            // them on to the validity check behind the hint text.
            this.aufschubdauer = aufschubdauer;
            this.anzahlZahlungenEndjahr = anzahlZahlungenEndjahr;
            // The dynamics combo is filled before fillGUI so that selectValue can find the stored
            // rate among its items.
            BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, false);
            fillGUI();
        }

        /// <summary>
        /// Die UI neu ausfuellen, den Datenstand anpassen
        /// </summary>
        public override void fillGUI() {
            // Setting control values below raises ValueChanged and CheckedChanged. Those handlers
            // write back to rente and call fillGUI again. The flag turns that re-entry into a
            // no-op, so the model is not overwritten with half-filled control values.
            if (updating) return;
            // The flag is reset only at the end of this method, so an exception before that point
            // leaves it set, and later handlers and fillGUI calls then return early.
            updating = true;
            // Divisor for the tax saving and multiplier for gross and net. In monthly-only mode a
            // first-year tax saving of 1200 shows as 100 per month. In the other modes a gross of
            // 150 shows as 1800 for the first year.
            int nenner = 12;
            int nennerEinmal = 1;
            // Each premium variant sets which amount fields can be edited and whether the summary
            // is worded per month or for the first year.
            switch(rente.getBeitragsvariante()) {
                // This case keeps both defaults, so a monthly gross of 150 is shown as 150. A
                // variant that matches no case also keeps the defaults and leaves the labels and
                // read-only flags as they were.
                case Beitragsvariante.NUR_MONATLICHE_BEITRAEGE:
                    neEinmalbeitrag.ReadOnly = true;
                    neBeitragProMonat.ReadOnly = false;
                    lblGesamtbeitrag.Text = "= Bruttobeitrag pro Monat";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
                    lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
                    break;
                // This case and the combined one use the same scaling and wording; they differ
                // only in whether the monthly field stays editable.
                case Beitragsvariante.NUR_EINMALBEITRAG:
                    nenner = 1;
                    nennerEinmal = 12;
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                    neBeitragProMonat.ReadOnly = true;
                    neEinmalbeitrag.ReadOnly = false;
                    break;
                case Beitragsvariante.MONTLICH_UND_EINMALIG:
                    nenner = 1;
                    nennerEinmal = 12;
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                    neBeitragProMonat.ReadOnly = false;
                    neEinmalbeitrag.ReadOnly = false;
                    break;
            }
            // The model keeps the annual savings amount, and the field shows a twelfth of it, e.g.
            // 2400 becomes 200.
            neBeitragProMonat.Value = rente.getSparleistungAktuellesJahr() / 12;
            // The single premium is shown as stored, without any scaling.
            neEinmalbeitrag.Value = rente.getEinmalBeitrag();
            naGesamtErstesJahr.Value = rente.getBruttobeitrag() * nennerEinmal;
            // Outside monthly-only mode this divides by 1, so the first-year tax saving appears
            // unchanged.
            naSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphase() / nenner;
            naNettobeitrag.Value = rente.getNettobeitrag() * nennerEinmal;

            // This only works after setData has filled the combo; with an empty item list no
            // stored rate can be selected.
            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, rente.getBeitragsDynamik());

            // Setting Value raises ValueChanged, but ddlFreierFond_ValueChanged returns at once
            // while updating is true.
            ddlFreierFond.Value = rente.getFendeDor();

            // Beitagszahlungszeitraum abkürzen
            rdbBeitragsZahlungsdauerKuerzenJA.Checked = rente.isBeitragsZahlungsdauerKuerzenVI();
            // Both buttons are set explicitly, so the pair always mirrors the model, even when the
            // buttons start with neither checked.
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !rente.isBeitragsZahlungsdauerKuerzenVI();
            // The term list is rebuilt on every refresh because the allowed range depends on the
            // product variant and the savings period.
            cbBeitragsZahlungsdauer.Items.Clear();
            if (rente.isBeitragsZahlungsdauerKuerzenVI()) {
                // Builds time data from the insurance start, the pension start year, the
                // configured savings years and yearly payment, only to read the length of the
                // savings period from it.
                IInputZeitdaten eingabeZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(),
                    rente.getRentenbeginnJahr(),
                    ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                    Zahlungsweise.JAEHRLICH);
                ZeitdatenService zeitService = new ZeitdatenService(eingabeZeitdaten);
                cbBeitragsZahlungsdauer.Enabled = true;
                // The shortened term may run from 5 years up to the full savings period. The Plus
                // variant allows 10 up to at most 35 years, e.g. a 40-year savings period gives
                // 10..35. If the end year falls below the start year, the list stays empty.
                int startJahr = 5;
                int endeJahr = zeitService.getOutputZeitdaten().getAnzahlJahreAnsparphase();
                // Example: with the Plus variant and a 30-year savings period the list runs from
                // 10 to 30. With the standard variant and 30 years it runs from 5 to 30, which is
                // 26 entries.
                if(rente.getProduktVariante() == ProduktVariante.PlusVariante && rente.getProduktVariante() != null) {
                    startJahr = 10;
                    endeJahr = Math.Min(zeitService.getOutputZeitdaten().getAnzahlJahreAnsparphase(), 35);
                }
                for (int i = startJahr; i <= endeJahr; i++) {
                    cbBeitragsZahlungsdauer.Items.Add(i);
                }
                // Set after the items are added so the stored term can match an entry in the list.
                cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauerVI();
            } else {
                // The items were cleared above, so the disabled combo shows no term, while the
                // model keeps its stored value.
                cbBeitragsZahlungsdauer.Enabled = false;
            }

            // FENTATIAFonds
            rdbFENTATIAFondsJa.Checked = rente.isFENTATIAFondsVorhanden();
            // As with the term buttons, setting these raises CheckedChanged, which the flag turns
            // into a no-op.
            rdbFENTATIAFondsNein.Checked = !rente.isFENTATIAFondsVorhanden();
            neFENTATIAAnteil.Value = rente.getAnteilFENTATIAFonds();
            // The share field is editable only for an individual FENTATIA setting; otherwise the
            // stored share is shown disabled and labelled as the recommended value.
            if (rente.isFENTATIAFondsVorhanden()) {
                neFENTATIAAnteil.Enabled = true;
                lblFENTATIAAnteil.Text = "gewünschter Anteil in % des Beitrags";
            } else {
                neFENTATIAAnteil.Enabled = false;
                lblFENTATIAAnteil.Text = "empfohlener Anteil in % des Beitrags";
            }

            // The free fund choice appears only while the with-profits share panel is enabled, the
            // share is below 1, and the current program identifier is not "DRAMEVAN".
            pnlFreierFond.Visible = pnlFENTATIAAnteil.Enabled &&
                rente.getAnteilFENTATIAFonds() < 1
                && !Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("DRAMEVAN");
            // Beitragserfassung für Einmalbeitrag
            if (rente.getBeitragsvariante() == Beitragsvariante.NUR_EINMALBEITRAG) {
                // With only a single premium these panels are disabled, which also blocks the term
                // combo even when it was enabled above.
                pnlDynamik.Enabled = false;
                pnlZahlungsDauerAbkuerzen.Enabled = false;
                pnlZahlungsdauer.Enabled = false;
            } else {
                pnlDynamik.Enabled = true;
                pnlZahlungsDauerAbkuerzen.Enabled = true;
                pnlZahlungsdauer.Enabled = true;
            }

            // Read-only fields are removed from the tab order so keyboard navigation skips the
            // figures that cannot be edited.
            neBeitragProMonat.TabStop = !neBeitragProMonat.ReadOnly;
            neEinmalbeitrag.TabStop = !neEinmalbeitrag.ReadOnly;

            // The check combines model values with customer data from Kunde, namely the pension
            // start age, the exact age at insurance start and the earliest subsidised start age.
            // The last two arguments are passed as false.
            lblHinweis.Text = ValidityCheck.getErrorText(rente.getRententyp(),
                rente.getProduktVariante(),
                rente.getSparleistungAktuellesJahr(),
                rente.getEinmalBeitrag(),
                Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON),
                Kunde.getInteressent().getAlterExakt(rente.getVersicherungsbeginnVI()),
                rente.getBeitragsvariante(),
                VIPA.VERSICHERTE_PERSON,
                rente.getAnteilFENTATIAFonds(),
                rente.isFENTATIAFondsVorhanden(),
                Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(),
                aufschubdauer,
                anzahlZahlungenEndjahr,
                false,
                false);
            // The hint label is shown only when the validity check returned text.
            lblHinweis.Visible = !StringUtilJN.isNullOrEmpty(this.lblHinweis.Text);
            // From here on, control changes reach the model again through the handlers.
            updating = false;
        }



        /// <summary>
        /// Validated fires when focus leaves the field, so the model updates once per edit and not
        /// on every keystroke.
        /// </summary>
        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            if (updating) return;
            // Converts the monthly entry back to the annual amount the model stores, e.g. 200
            // becomes 2400.
            rente.setSparleistungAktuellesJahr(neBeitragProMonat.Value * 12);
            fillGUI();
        }

        /// <summary>
        /// Stores the single premium as entered, without scaling, then refreshes the derived
        /// figures and the hint.
        /// </summary>
        private void neEinmalbeitrag_Validated(object sender, EventArgs e) {
            rente.setEinmalBeitrag(neEinmalbeitrag.Value);
            fillGUI();
        }

        /// <summary>
        /// Wired to ValueChanged in InitializeComponent. It reads the rate through the state
        /// handler, which matches how setData filled the combo.
        /// </summary>
        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) return;
            decimal sel = BeitragsdynamikStateHandler.getSelectedValue(cbBeitragsdynamik);
            rente.setBeitragsDynamik(sel);
            fillGUI();
        }


        /// <summary>
        /// Also wired to ValueChanged; the Items.Clear in fillGUI raises it while updating is true,
        /// so that call is ignored.
        /// </summary>
        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // The cast works because the combo items were added as int values in fillGUI.
            rente.setBeitragsZahlungsdauerVI((int)cbBeitragsZahlungsdauer.Value);
            fillGUI();
        }

        /// <summary>
        /// Switching shortening on makes the following fillGUI build and enable the term list, and
        /// switching it off disables and empties the list.
        /// </summary>
        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // Only the "ja" button is wired up. Checking "nein" unchecks "ja", which raises this
            // event with false.
            rente.setBeitragsZahlungsdauerKuerzenVI(rdbBeitragsZahlungsdauerKuerzenJA.Checked);
            fillGUI();
        }

        /// <summary>
        /// The following fillGUI enables or disables the share field and switches its label between
        /// the desired and the recommended share.
        /// </summary>
        private void rdbFENTATIAFondsJa_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // Same pattern as the term-shortening buttons: only "ja" raises the event, and the
            // unchecked state covers "nein".
            rente.setFENTATIAFondsVorhanden(rdbFENTATIAFondsJa.Checked);
            fillGUI();
        }

        /// <summary>
        /// The stored share also controls whether the free fund panel appears, because fillGUI
        /// shows it only while the share is below 1.
        /// </summary>
        private void neFENTATIAAnteil_Validated(object sender, EventArgs e)
        {
            if (updating)
                return;
            rente.setAnteilFENTATIAFonds((decimal)neFENTATIAAnteil.Value);
            fillGUI();
        }

        /// <summary>
        /// Only opens the info box with fixed key and title text; the model and the controls stay
        /// unchanged.
        /// </summary>
        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }

        /// <summary>
        /// Binding the data source in the constructor can also raise this event before setData
        /// runs.
        /// </summary>
        private void ddlFreierFond_ValueChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // Stores the fund key, not the display text, because ValueMember is "Key".
            rente.setFendeDor( ddlFreierFond.Value.ToString() );
            fillGUI();
        }

        /// <summary>
        /// Creates and lays out the controls at fixed positions. The flow layout manager stacks the
        /// five amount rows vertically with a gap of 4. It wires Validated on the editable amount
        /// and share fields, ValueChanged on the three combos and CheckedChanged only on the two
        /// "ja" buttons. The starting values set here, such as the read-only single premium, the
        /// first-year label texts and the placeholder hint text, are replaced by the first fillGUI.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.grpBeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBeitragProMonat = new Infragistics.Win.Misc.UltraPanel();
            this.lblBeitragProMonat = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.pnlEinmalbeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblEinmalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neEinmalbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGesamt = new Infragistics.Win.Misc.UltraPanel();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtErstesJahr = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSteuerersparnis = new Infragistics.Win.Misc.UltraPanel();
            this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
            this.naSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.pnlNettobeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.grpOptionen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlFreierFond = new Infragistics.Win.Misc.UltraPanel();
            this.ddlFreierFond = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFENTATIAAnteil = new Infragistics.Win.Misc.UltraPanel();
            this.neFENTATIAAnteil = new Common_UI.Components.Input.PercentageInput();
            this.lblFENTATIAAnteil = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbFENTATIAFondsNein = new System.Windows.Forms.RadioButton();
            this.rdbFENTATIAFondsJa = new System.Windows.Forms.RadioButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlZahlungsdauer = new Infragistics.Win.Misc.UltraPanel();
            this.infoBeitragszahlungsdauer = new Common_UI.ButtonControls.InfoButton();
            this.cbBeitragsZahlungsdauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlZahlungsDauerAbkuerzen = new Infragistics.Win.Misc.UltraPanel();
            this.rdbBeitragsZahlungsdauerKuerzenNEIN = new System.Windows.Forms.RadioButton();
            this.rdbBeitragsZahlungsdauerKuerzenJA = new System.Windows.Forms.RadioButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlDynamik = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsdynamik = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).BeginInit();
            this.grpBeitrag.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).BeginInit();
            this.pnlEinmalbeitrag.ClientArea.SuspendLayout();
            this.pnlEinmalbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).BeginInit();
            this.pnlGesamt.ClientArea.SuspendLayout();
            this.pnlGesamt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).BeginInit();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).BeginInit();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettobeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).BeginInit();
            this.grpOptionen.SuspendLayout();
            this.pnlFreierFond.ClientArea.SuspendLayout();
            this.pnlFreierFond.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).BeginInit();
            this.pnlFENTATIAAnteil.ClientArea.SuspendLayout();
            this.pnlFENTATIAAnteil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).BeginInit();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.pnlZahlungsdauer.ClientArea.SuspendLayout();
            this.pnlZahlungsdauer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).BeginInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.SuspendLayout();
            this.pnlZahlungsDauerAbkuerzen.SuspendLayout();
            this.pnlDynamik.ClientArea.SuspendLayout();
            this.pnlDynamik.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBeitrag
            // 
            this.grpBeitrag.Controls.Add(this.flowLayoutPanel1);
            this.grpBeitrag.Location = new System.Drawing.Point(0, 0);
            this.grpBeitrag.Name = "grpBeitrag";
            this.grpBeitrag.Size = new System.Drawing.Size(574, 155);
            this.grpBeitrag.TabIndex = 0;
            this.grpBeitrag.Text = "Beitrag im ersten Sparjahr";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlEinmalbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGesamt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 19);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(562, 131);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // pnlBeitragProMonat
            // 
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neBeitragProMonat);
            this.pnlBeitragProMonat.Location = new System.Drawing.Point(0, 4);
            this.pnlBeitragProMonat.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
            this.pnlBeitragProMonat.Size = new System.Drawing.Size(555, 22);
            this.pnlBeitragProMonat.TabIndex = 4;
            // 
            // lblBeitragProMonat
            // 
            this.lblBeitragProMonat.Location = new System.Drawing.Point(3, 0);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new System.Drawing.Size(281, 22);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "laufender Beitrag pro Monat";
            // 
            // neBeitragProMonat
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragProMonat.Appearance = appearance1;
            this.neBeitragProMonat.AutoSize = false;
            this.neBeitragProMonat.Location = new System.Drawing.Point(375, 0);
            this.neBeitragProMonat.Name = "neBeitragProMonat";
            this.neBeitragProMonat.PromptChar = ' ';
            this.neBeitragProMonat.Size = new System.Drawing.Size(170, 22);
            this.neBeitragProMonat.TabIndex = 1;
            this.neBeitragProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragProMonat.Validated += new System.EventHandler(this.neBeitragProMonat_Validated);
            // 
            // pnlEinmalbeitrag
            // 
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.lblEinmalbeitrag);
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.neEinmalbeitrag);
            this.pnlEinmalbeitrag.Location = new System.Drawing.Point(0, 30);
            this.pnlEinmalbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlEinmalbeitrag.Name = "pnlEinmalbeitrag";
            this.pnlEinmalbeitrag.Size = new System.Drawing.Size(555, 22);
            this.pnlEinmalbeitrag.TabIndex = 6;
            // 
            // lblEinmalbeitrag
            // 
            this.lblEinmalbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblEinmalbeitrag.Name = "lblEinmalbeitrag";
            this.lblEinmalbeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblEinmalbeitrag.TabIndex = 3;
            this.lblEinmalbeitrag.Text = "zzgl. Einmalbeitrag";
            // 
            // neEinmalbeitrag
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEinmalbeitrag.Appearance = appearance2;
            this.neEinmalbeitrag.AutoSize = false;
            this.neEinmalbeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neEinmalbeitrag.Location = new System.Drawing.Point(375, 0);
            this.neEinmalbeitrag.Name = "neEinmalbeitrag";
            this.neEinmalbeitrag.PromptChar = ' ';
            this.neEinmalbeitrag.ReadOnly = true;
            this.neEinmalbeitrag.Size = new System.Drawing.Size(170, 22);
            this.neEinmalbeitrag.TabIndex = 2;
            this.neEinmalbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEinmalbeitrag.TabStop = false;
            this.neEinmalbeitrag.Validated += new System.EventHandler(this.neEinmalbeitrag_Validated);
            // 
            // pnlGesamt
            // 
            this.pnlGesamt.ClientArea.Controls.Add(this.lblGesamtbeitrag);
            this.pnlGesamt.ClientArea.Controls.Add(this.naGesamtErstesJahr);
            this.pnlGesamt.Location = new System.Drawing.Point(0, 56);
            this.pnlGesamt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlGesamt.Name = "pnlGesamt";
            this.pnlGesamt.Size = new System.Drawing.Size(555, 22);
            this.pnlGesamt.TabIndex = 6;
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblGesamtbeitrag.TabIndex = 3;
            this.lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
            // 
            // naGesamtErstesJahr
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtErstesJahr.Appearance = appearance3;
            this.naGesamtErstesJahr.AutoSize = false;
            this.naGesamtErstesJahr.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naGesamtErstesJahr.Location = new System.Drawing.Point(375, 0);
            this.naGesamtErstesJahr.Name = "naGesamtErstesJahr";
            this.naGesamtErstesJahr.PromptChar = ' ';
            this.naGesamtErstesJahr.ReadOnly = true;
            this.naGesamtErstesJahr.Size = new System.Drawing.Size(170, 22);
            this.naGesamtErstesJahr.TabIndex = 2;
            this.naGesamtErstesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtErstesJahr.TabStop = false;
            // 
            // pnlSteuerersparnis
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.naSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new System.Drawing.Point(0, 82);
            this.pnlSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new System.Drawing.Size(555, 22);
            this.pnlSteuerersparnis.TabIndex = 6;
            // 
            // lblSteuerersparnis
            // 
            this.lblSteuerersparnis.Location = new System.Drawing.Point(3, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new System.Drawing.Size(253, 22);
            this.lblSteuerersparnis.TabIndex = 1;
            this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
            // 
            // naSteuerErsparnis
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerErsparnis.Appearance = appearance4;
            this.naSteuerErsparnis.AutoSize = false;
            this.naSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naSteuerErsparnis.Location = new System.Drawing.Point(375, 0);
            this.naSteuerErsparnis.Name = "naSteuerErsparnis";
            this.naSteuerErsparnis.PromptChar = ' ';
            this.naSteuerErsparnis.ReadOnly = true;
            this.naSteuerErsparnis.Size = new System.Drawing.Size(170, 22);
            this.naSteuerErsparnis.TabIndex = 2;
            this.naSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerErsparnis.TabStop = false;
            // 
            // pnlNettobeitrag
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.naNettobeitrag);
            this.pnlNettobeitrag.Location = new System.Drawing.Point(0, 108);
            this.pnlNettobeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new System.Drawing.Size(555, 22);
            this.pnlNettobeitrag.TabIndex = 5;
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblNettobeitrag.TabIndex = 3;
            this.lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
            // 
            // naNettobeitrag
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettobeitrag.Appearance = appearance5;
            this.naNettobeitrag.AutoSize = false;
            this.naNettobeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naNettobeitrag.Location = new System.Drawing.Point(375, 0);
            this.naNettobeitrag.Name = "naNettobeitrag";
            this.naNettobeitrag.PromptChar = ' ';
            this.naNettobeitrag.ReadOnly = true;
            this.naNettobeitrag.Size = new System.Drawing.Size(170, 22);
            this.naNettobeitrag.TabIndex = 5;
            this.naNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettobeitrag.TabStop = false;
            // 
            // grpOptionen
            // 
            this.grpOptionen.Controls.Add(this.pnlFreierFond);
            this.grpOptionen.Controls.Add(this.pnlFENTATIAAnteil);
            this.grpOptionen.Controls.Add(this.panel2);
            this.grpOptionen.Controls.Add(this.pnlZahlungsdauer);
            this.grpOptionen.Controls.Add(this.pnlZahlungsDauerAbkuerzen);
            this.grpOptionen.Controls.Add(this.pnlDynamik);
            this.grpOptionen.Location = new System.Drawing.Point(0, 158);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new System.Drawing.Size(574, 174);
            this.grpOptionen.TabIndex = 1;
            this.grpOptionen.Text = "Optionen";
            // 
            // pnlFreierFond
            // 
            this.pnlFreierFond.ClientArea.Controls.Add(this.ddlFreierFond);
            this.pnlFreierFond.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlFreierFond.Location = new System.Drawing.Point(6, 149);
            this.pnlFreierFond.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFreierFond.Name = "pnlFreierFond";
            this.pnlFreierFond.Size = new System.Drawing.Size(555, 23);
            this.pnlFreierFond.TabIndex = 13;
            // 
            // ddlFreierFond
            // 
            this.ddlFreierFond.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.ddlFreierFond.Location = new System.Drawing.Point(278, 0);
            this.ddlFreierFond.Name = "ddlFreierFond";
            this.ddlFreierFond.Size = new System.Drawing.Size(267, 21);
            this.ddlFreierFond.TabIndex = 9;
            this.ddlFreierFond.ValueChanged += new System.EventHandler(this.ddlFreierFond_ValueChanged);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(3, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(253, 22);
            this.ultraLabel1.TabIndex = 3;
            this.ultraLabel1.Text = "Freier Fonds";
            // 
            // pnlFENTATIAAnteil
            // 
            this.pnlFENTATIAAnteil.ClientArea.Controls.Add(this.neFENTATIAAnteil);
            this.pnlFENTATIAAnteil.ClientArea.Controls.Add(this.lblFENTATIAAnteil);
            this.pnlFENTATIAAnteil.Location = new System.Drawing.Point(6, 123);
            this.pnlFENTATIAAnteil.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlFENTATIAAnteil.Name = "pnlFENTATIAAnteil";
            this.pnlFENTATIAAnteil.Size = new System.Drawing.Size(555, 23);
            this.pnlFENTATIAAnteil.TabIndex = 8;
            // 
            // neFENTATIAAnteil
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFENTATIAAnteil.Appearance = appearance6;
            this.neFENTATIAAnteil.AutoSize = false;
            this.neFENTATIAAnteil.DataFilter = percentageDataFilter1;
            this.neFENTATIAAnteil.Location = new System.Drawing.Point(375, 1);
            this.neFENTATIAAnteil.Margin = new System.Windows.Forms.Padding(0);
            this.neFENTATIAAnteil.MaskInput = "nnn\\%";
            this.neFENTATIAAnteil.MaxValue = 100;
            this.neFENTATIAAnteil.Name = "neFENTATIAAnteil";
            this.neFENTATIAAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFENTATIAAnteil.PromptChar = ' ';
            this.neFENTATIAAnteil.Size = new System.Drawing.Size(170, 22);
            this.neFENTATIAAnteil.TabIndex = 10;
            this.neFENTATIAAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFENTATIAAnteil.Validated += new System.EventHandler(this.neFENTATIAAnteil_Validated);
            // 
            // lblFENTATIAAnteil
            // 
            this.lblFENTATIAAnteil.Location = new System.Drawing.Point(3, 0);
            this.lblFENTATIAAnteil.Name = "lblFENTATIAAnteil";
            this.lblFENTATIAAnteil.Size = new System.Drawing.Size(281, 22);
            this.lblFENTATIAAnteil.TabIndex = 3;
            this.lblFENTATIAAnteil.Text = "empfohlener Anteil in % des Beitrags";
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbFENTATIAFondsNein);
            this.panel2.ClientArea.Controls.Add(this.rdbFENTATIAFondsJa);
            this.panel2.ClientArea.Controls.Add(this.label2);
            this.panel2.Location = new System.Drawing.Point(6, 97);
            this.panel2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(555, 23);
            this.panel2.TabIndex = 7;
            // 
            // rdbFENTATIAFondsNein
            // 
            this.rdbFENTATIAFondsNein.Location = new System.Drawing.Point(440, 0);
            this.rdbFENTATIAFondsNein.Name = "rdbFENTATIAFondsNein";
            this.rdbFENTATIAFondsNein.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsNein.TabIndex = 9;
            this.rdbFENTATIAFondsNein.TabStop = true;
            this.rdbFENTATIAFondsNein.Text = "nein";
            // 
            // rdbFENTATIAFondsJa
            // 
            this.rdbFENTATIAFondsJa.Location = new System.Drawing.Point(374, 0);
            this.rdbFENTATIAFondsJa.Name = "rdbFENTATIAFondsJa";
            this.rdbFENTATIAFondsJa.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsJa.TabIndex = 8;
            this.rdbFENTATIAFondsJa.TabStop = true;
            this.rdbFENTATIAFondsJa.Text = "ja";
            this.rdbFENTATIAFondsJa.CheckedChanged += new System.EventHandler(this.rdbFENTATIAFondsJa_CheckedChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(281, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "individuelle Vorgabe des FENTATIA-Fonds?";
            // 
            // pnlZahlungsdauer
            // 
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.infoBeitragszahlungsdauer);
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.cbBeitragsZahlungsdauer);
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.label5);
            this.pnlZahlungsdauer.Location = new System.Drawing.Point(6, 71);
            this.pnlZahlungsdauer.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlZahlungsdauer.Name = "pnlZahlungsdauer";
            this.pnlZahlungsdauer.Size = new System.Drawing.Size(555, 23);
            this.pnlZahlungsdauer.TabIndex = 6;
            // 
            // infoBeitragszahlungsdauer
            // 
            appearance7.BackColor = System.Drawing.Color.Red;
            appearance7.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Appearance = appearance7;
            this.infoBeitragszahlungsdauer.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Location = new System.Drawing.Point(346, 0);
            this.infoBeitragszahlungsdauer.Name = "infoBeitragszahlungsdauer";
            this.infoBeitragszahlungsdauer.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragszahlungsdauer.TabIndex = 8;
            this.infoBeitragszahlungsdauer.TabStop = false;
            this.infoBeitragszahlungsdauer.Tag = "infoButton";
            this.infoBeitragszahlungsdauer.Click += new System.EventHandler(this.infoBeitragszahlungsdauer_Click);
            // 
            // cbBeitragsZahlungsdauer
            // 
            this.cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(375, 0);
            this.cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsZahlungsdauer.TabIndex = 7;
            this.cbBeitragsZahlungsdauer.ValueChanged += new System.EventHandler(this.cbBeitragsZahlungsdauer_SelectedIndexChanged);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(253, 22);
            this.label5.TabIndex = 3;
            this.label5.Text = "Beitragszahlungsdauer in Jahren";
            // 
            // pnlZahlungsDauerAbkuerzen
            // 
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenNEIN);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenJA);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.label4);
            this.pnlZahlungsDauerAbkuerzen.Location = new System.Drawing.Point(6, 45);
            this.pnlZahlungsDauerAbkuerzen.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlZahlungsDauerAbkuerzen.Name = "pnlZahlungsDauerAbkuerzen";
            this.pnlZahlungsDauerAbkuerzen.Size = new System.Drawing.Size(555, 23);
            this.pnlZahlungsDauerAbkuerzen.TabIndex = 5;
            // 
            // rdbBeitragsZahlungsdauerKuerzenNEIN
            // 
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new System.Drawing.Point(440, 0);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Name = "rdbBeitragsZahlungsdauerKuerzenNEIN";
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabIndex = 8;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabStop = true;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Text = "nein";
            // 
            // rdbBeitragsZahlungsdauerKuerzenJA
            // 
            this.rdbBeitragsZahlungsdauerKuerzenJA.Location = new System.Drawing.Point(374, 0);
            this.rdbBeitragsZahlungsdauerKuerzenJA.Name = "rdbBeitragsZahlungsdauerKuerzenJA";
            this.rdbBeitragsZahlungsdauerKuerzenJA.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenJA.TabIndex = 7;
            this.rdbBeitragsZahlungsdauerKuerzenJA.TabStop = true;
            this.rdbBeitragsZahlungsdauerKuerzenJA.Text = "ja";
            this.rdbBeitragsZahlungsdauerKuerzenJA.CheckedChanged += new System.EventHandler(this.rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(281, 22);
            this.label4.TabIndex = 3;
            this.label4.Text = "Beitragszahlungsdauer abkürzen?";
            // 
            // pnlDynamik
            // 
            this.pnlDynamik.ClientArea.Controls.Add(this.cbBeitragsdynamik);
            this.pnlDynamik.ClientArea.Controls.Add(this.label3);
            this.pnlDynamik.Location = new System.Drawing.Point(6, 19);
            this.pnlDynamik.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.pnlDynamik.Name = "pnlDynamik";
            this.pnlDynamik.Size = new System.Drawing.Size(555, 23);
            this.pnlDynamik.TabIndex = 4;
            // 
            // cbBeitragsdynamik
            // 
            this.cbBeitragsdynamik.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsdynamik.Location = new System.Drawing.Point(375, 0);
            this.cbBeitragsdynamik.Name = "cbBeitragsdynamik";
            this.cbBeitragsdynamik.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsdynamik.TabIndex = 0;
            this.cbBeitragsdynamik.ValueChanged += new System.EventHandler(this.cbBeitragsdynamik_SelectedIndexChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(281, 22);
            this.label3.TabIndex = 3;
            this.label3.Text = "Beitragsdynamik";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(0, 338);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(574, 52);
            this.lblHinweis.TabIndex = 7;
            this.lblHinweis.Tag = "labelWarning";
            this.lblHinweis.Text = "label1";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // PrivateRenteXRP
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpOptionen);
            this.Controls.Add(this.grpBeitrag);
            this.Name = "PrivateRenteXRP";
            this.Size = new System.Drawing.Size(577, 393);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).EndInit();
            this.grpBeitrag.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragProMonat)).EndInit();
            this.pnlEinmalbeitrag.ClientArea.ResumeLayout(false);
            this.pnlEinmalbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neEinmalbeitrag)).EndInit();
            this.pnlGesamt.ClientArea.ResumeLayout(false);
            this.pnlGesamt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtErstesJahr)).EndInit();
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerErsparnis)).EndInit();
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettobeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.PerformLayout();
            this.pnlFreierFond.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ddlFreierFond)).EndInit();
            this.pnlFENTATIAAnteil.ClientArea.ResumeLayout(false);
            this.pnlFENTATIAAnteil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).EndInit();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.PerformLayout();
            this.pnlZahlungsdauer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).EndInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.ResumeLayout(false);
            this.pnlZahlungsDauerAbkuerzen.ResumeLayout(false);
            this.pnlDynamik.ClientArea.ResumeLayout(false);
            this.pnlDynamik.ClientArea.PerformLayout();
            this.pnlDynamik.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

    }
}
