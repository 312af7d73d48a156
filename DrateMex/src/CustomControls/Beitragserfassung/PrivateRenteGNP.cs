/*
 * Shows and edits the first-year premium of a private pension contract and its options: payment
 * indexation, and whether and to how many years the payment term is shortened. setData stores the
 * contract model and two integers, fills the indexation list and calls fillGUI, which copies model
 * values into the controls and recomputes the warning text. Each edit handler writes one value
 * into the model and then calls fillGUI again, so the gross, tax-saving and net fields always come
 * from the model and are never computed in the control. The updating field is shared by fillGUI
 * and most handlers to stop refresh-triggered events from writing back. fillGUI dereferences rente
 * and Kunde without checks, so both must be set before it runs.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;

using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Zeitdaten.Input;
using EvraRia.Util;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using BriroBex;

namespace DrateMex.CustomControls.Beitragserfassung
{
    /**
	  * Anzeige / Eingabemaske für das Produkt und alle zugehörigen Optionen/Fakten
	  */
    public class PrivateRenteGNP : UIBasisControl
    {
        #region member
        /// <summary>
        /// Kept only so that fillGUI can pass it to the validity check that builds the warning
        /// text.
        /// </summary>
        private int anzahlZahlungenEndjahr;
        /// <summary>
        /// Kept only so that fillGUI can pass it to the validity check; it plays no part in the
        /// amount or duration calculations here.
        /// </summary>
        private int aufschubdauer;
        /// <summary>
        /// The contract model that fillGUI reads and every edit handler writes. It stays null until
        /// setData runs.
        /// </summary>
        private VersorgungswegRente rente;
        /// <summary>
        /// True only while fillGUI is writing controls. Handlers that check it skip the model write
        /// and the nested refresh.
        /// </summary>
        private Boolean updating;
        #endregion
        #region controls
        private UltraGroupBox grpBeitrag;
        
        private UltraPanel flowLayoutPanel1;
        private UltraPanel pnlBeitragProMonat;
        private UltraLabel lblBeitragProMonat;
        private Common_UI.Components.Input.CurrencyInput neBeitragProMonat;
        private UltraPanel pnlSteuerersparnis;
        private UltraLabel lblSteuerersparnis;
        private Common_UI.Components.Input.CurrencyInput naSteuerErsparnis;
        private UltraPanel pnlNettobeitrag;
        private UltraLabel lblNettobeitrag;
        private Common_UI.Components.Input.CurrencyInput naNettobeitrag;
        private UltraPanel pnlEinmalbeitrag;
        private UltraLabel lblEinmalbeitrag;
        private Common_UI.Components.Input.CurrencyInput neEinmalbeitrag;
        private UltraPanel pnlGesamt;
        private UltraLabel lblGesamtbeitrag;
        private Common_UI.Components.Input.CurrencyInput naGesamtErstesJahr;
        private UltraGroupBox grpOptionen;
        private UltraPanel pnlZahlungsdauer;

        private UltraComboEditor cbBeitragsZahlungsdauer;
        private UltraLabel label5;
        
        private UltraPanel pnlZahlungsDauerAbkuerzen;
        private UltraLabel label4;
        
        private UltraPanel pnlDynamik;
        private UltraComboEditor cbBeitragsdynamik;
        private UltraLabel label3;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenJA;
        private UltraLabel lblHinweis;
        private Common_UI.ButtonControls.InfoButton infoBeitragszahlungsdauer;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private IContainer components;
        #endregion
        #region constructors
        /**
         * Konstruktor
         */
        public PrivateRenteGNP()
        {
            InitializeComponent ();
            registerKeyEventHandler(this);
            setVisualStyle();
        }
        #endregion
        /**
         * Daten zur Initialisierung hinterlegen
         */
        public void setData(VersorgungswegRente rente1, int aufschubdauer1, int anzahlZahlungenEndjahr1)
        {
            this.rente = rente1;
            this.aufschubdauer = aufschubdauer1;
            this.anzahlZahlungenEndjahr = anzahlZahlungenEndjahr1;

            // Beitragsdynamik
            BeitragsdynamikStateHandler.fillCombo(this.cbBeitragsdynamik, false);

            // Fill GUI
            this.fillGUI ();
        }
        /**
	      * Informationen von Core und Fachlogik in Steuerelemente auf der GUI verteilen
	      */
        public override void fillGUI()
        {
            // fillGUI writes control values, which raises the ValueChanged and CheckedChanged
            // handlers; this flag makes those handlers and nested fillGUI calls return early so a
            // refresh does not write back into the model or recurse.
            if (this.updating)
                return;

            // Set before the first control write, because every later assignment can raise a
            // change event.
            this.updating = true;
            // The model holds yearly figures. For a regular premium the tax saving is shown per
            // month (divided by 12) and gross and net as returned. For the single-premium variants
            // gross and net are multiplied by 12 and the tax saving is shown as a yearly value.
            int multiplikatorSteuerErsparnis = 12;
            int multiplikatorGesamtbeitrag = 1;
            // A Beitragsvariante value outside these three cases keeps the multipliers 12 and 1
            // and leaves the ReadOnly states and label texts as they were.
            switch (this.rente.getBeitragsvariante ())
            {
                case Beitragsvariante.BEITRAGSZAHLUNG:
                {
                    // For a regular premium, only the monthly amount can be edited.
                    this.neEinmalbeitrag.ReadOnly = true;
                    this.neBeitragProMonat.ReadOnly = false;

                    this.lblGesamtbeitrag.Text = "= Bruttobeitrag pro Monat";
                    this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
                    this.lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
                }
                break;
                case Beitragsvariante.EINMALBEITRAG:
                {
                    multiplikatorSteuerErsparnis = 1;
                    multiplikatorGesamtbeitrag = 12;

                    this.lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    this.lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";

                    this.neBeitragProMonat.ReadOnly = true;
                    this.neEinmalbeitrag.ReadOnly = false;
                }
                break;
                case Beitragsvariante.EINMALUNDBEITRAG:
                {
                    multiplikatorSteuerErsparnis = 1;
                    multiplikatorGesamtbeitrag = 12;

                    this.lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    this.lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";

                    this.neBeitragProMonat.ReadOnly = false;
                    this.neEinmalbeitrag.ReadOnly = false;
                }
                break;
            }

            // The model stores the yearly amount. A yearly 1200 is shown as 100 per month, and
            // neBeitragProMonat_Validated multiplies by 12 to store it again.
            this.neBeitragProMonat.Value = this.rente.getSparleistungAktuellesJahr () / 12;
            // The single premium is stored and shown unscaled, so the display and
            // neEinmalbeitrag_Validated need no conversion.
            this.neEinmalbeitrag.Value = this.rente.getEinmalBeitrag ();

            // With the Einmalbeitrag variants the multiplier is 12, so a model gross value of 100
            // is shown as 1200 for the first year.
            this.naGesamtErstesJahr.Value = this.rente.getBruttobeitrag () * multiplikatorGesamtbeitrag;
            // For example, a yearly tax saving of 240 is shown as 20 for BEITRAGSZAHLUNG and as
            // 240 for both single-premium variants.
            this.naSteuerErsparnis.Value = this.rente.getSteuerErsparnisErstesJahrAnsparphase () / multiplikatorSteuerErsparnis;
            this.naNettobeitrag.Value = this.rente.getNettobeitrag() * multiplikatorGesamtbeitrag;

            // Beitragsdynamik
            BeitragsdynamikStateHandler.selectValue(this.cbBeitragsdynamik, this.rente.getBeitragsDynamik());

            // Beitragszahlungsdauer verkürzen
            this.rdbBeitragsZahlungsdauerKuerzenJA.Checked = this.rente.isBeitragsZahlungsdauerKuerzenVI ();
            // Both buttons are set explicitly. Only the JA button has a CheckedChanged handler, so
            // picking NEIN reaches the model through the JA button being unchecked.
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !this.rente.isBeitragsZahlungsdauerKuerzenVI();
            // The list is rebuilt on every refresh. When shortening is off it stays empty and
            // disabled, and the stored duration is not pushed into it.
            this.cbBeitragsZahlungsdauer.Items.Clear();
            if (this.rente.isBeitragsZahlungsdauerKuerzenVI ())
            {
                // Builds monthly time data from the contract start, the pension start year and the
                // configured savings years. Only the length of the savings phase is read from it.
                IInputZeitdaten lInputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(), rente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
                ZeitdatenService ZeitdatenService = new ZeitdatenService(lInputZeitdaten);

                this.cbBeitragsZahlungsdauer.Enabled = true;

                // The offered range runs from 5 years, or 10 for RENTENGARANTIE, up to the length
                // of the savings phase, capped at 35 for RENTENGARANTIE. If the savings phase is
                // shorter than the minimum, the loop adds nothing and the list is empty.
                int minJahr = 5;
                // For example, with a savings phase of 30 years the standard variant offers 5 to
                // 30, which is 26 entries. With RENTENGARANTIE and a phase of 40 years it offers
                // 10 to 35, also 26 entries.
                int maxJahr = ZeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase();
                if (this.rente.getProduktVariante() == ProduktVariante.RENTENGARANTIE)
                {
                    minJahr = 10;
                    maxJahr = Math.Min(ZeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase(), 35);
                }

                for (int i = minJahr; i <= maxJahr; i++)
                {
                    this.cbBeitragsZahlungsdauer.Items.Add(i);
                }
                // Setting Value raises ValueChanged, and the updating flag stops it from being
                // written back.
                this.cbBeitragsZahlungsdauer.Value = this.rente.getBeitragsZahlungsdauerVI();
            }
            else
            {
                // The list was cleared above, so it is empty as well as disabled.
                this.cbBeitragsZahlungsdauer.Enabled = false;
            }

            // Optionen disablen im Falle Einmalbeitragsvariante
            if (this.rente.getBeitragsvariante() == Beitragsvariante.EINMALBEITRAG)
            {
                // For a pure single premium there is no ongoing payment, so indexation and
                // payment-term options are disabled as a group.
                this.grpOptionen.Enabled = false;
            }
            else
            {
                // Re-enabled on every other refresh, since an earlier refresh with EINMALBEITRAG
                // may have disabled it.
                this.grpOptionen.Enabled = true;
            }

            // Read-only fields are also taken out of the tab order, so keyboard focus only stops
            // on fields the current premium variant lets the adviser edit.
            this.neBeitragProMonat.TabStop = !this.neBeitragProMonat.ReadOnly;
            this.neEinmalbeitrag.TabStop = ! this.neEinmalbeitrag.ReadOnly;

            // Recomputed on every refresh, so the warning follows each edit. It reads premium
            // amounts, ages from the customer data in Kunde and the two integers from setData.
            this.lblHinweis.Text = BriroBex.Common.ValidityCheck.getErrorText(this.rente.getRententyp(), this.rente.getProduktVariante(), this.rente.getSparleistungAktuellesJahr(), this.rente.getEinmalBeitrag(), this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.POLICE), this.Kunde.getInteressent().getAlterExakt(rente.getVersicherungsbeginnVI()), this.rente.getBeitragsvariante(), VIPA.POLICE, 0, false, this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterPrivateRente(), this.aufschubdauer, this.anzahlZahlungenEndjahr, false, false);
            // The warning label is shown only when the validity check returns text, so an empty or
            // null result hides it and frees no layout space.
            this.lblHinweis.Visible = !StringUtilJN.isNullOrEmpty(this.lblHinweis.Text);

            // The flag is only cleared here, so an exception anywhere above leaves it set and
            // every later handler and refresh becomes a no-op.
            this.updating = false;
        }

        #region Event-Handling
        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            // Validated fires after focus leaves the field with an accepted value. A refresh that
            // writes the field while updating is set is stopped here.
            if (this.updating)
                return;

            // For example, typing 150 stores 1800 as the yearly saving, and the refresh shows 1800
            // / 12 = 150 again. Amounts that are not exactly divisible can change when shown
            // again.
            this.rente.setSparleistungAktuellesJahr (this.neBeitragProMonat.Value * 12);
            this.fillGUI();
        }

        /// <summary>
        /// This handler has no updating check, so a Validated event raised during a refresh writes
        /// the field value back into the model and starts a nested fillGUI, which then returns at
        /// once.
        /// </summary>
        private void neEinmalbeitrag_Validated(object sender, EventArgs e)
        {
            // Stored as typed, with no factor, matching how fillGUI displays it.
            this.rente.setEinmalBeitrag(this.neEinmalbeitrag.Value);
            this.fillGUI();
        }

        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.updating)
                return;

            // The selected entry is turned back into the decimal rate that the model stores.
            decimal beitragsdynamik = BeitragsdynamikStateHandler.getSelectedValue(this.cbBeitragsdynamik);
            this.rente.setBeitragsDynamik(beitragsdynamik);
            this.fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.updating)
                return;
            // The cast assumes Value holds a boxed int, which the list always contains because it
            // is filled with ints; a null Value would throw here.
            this.rente.setBeitragsZahlungsdauerVI((int)this.cbBeitragsZahlungsdauer.Value);
            // The refresh clears and refills this same list and sets its Value again. The updating
            // check above stops that from calling this handler a second time.
            this.fillGUI();
        }

        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
                return;
            // Checked is true when "ja" is picked and false when "nein" is picked. In the refresh
            // that follows, true fills and enables the duration list and false empties and
            // disables it.
            this.rente.setBeitragsZahlungsdauerKuerzenVI(this.rdbBeitragsZahlungsdauerKuerzenJA.Checked);
            this.fillGUI();
        }

        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e)
        {
            // The only handler here that neither changes the model nor calls fillGUI.
            this.openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }
        #endregion

        /// <summary>
        /// The five amount panels are arranged vertically by ultraFlowLayoutManager1 with a gap of
        /// 4, so their Location values are replaced by the layout manager.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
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
            // 
            // flowLayoutPanel1.ClientArea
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
            // 
            // pnlBeitragProMonat.ClientArea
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
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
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
            // 
            // pnlEinmalbeitrag.ClientArea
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
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neEinmalbeitrag.Appearance = appearance2;
            this.neEinmalbeitrag.AutoSize = false;
            this.neEinmalbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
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
            // 
            // pnlGesamt.ClientArea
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
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtErstesJahr.Appearance = appearance3;
            this.naGesamtErstesJahr.AutoSize = false;
            this.naGesamtErstesJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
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
            // 
            // pnlSteuerersparnis.ClientArea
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
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSteuerErsparnis.Appearance = appearance4;
            this.naSteuerErsparnis.AutoSize = false;
            this.naSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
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
            // 
            // pnlNettobeitrag.ClientArea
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
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettobeitrag.Appearance = appearance5;
            this.naNettobeitrag.AutoSize = false;
            this.naNettobeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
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
            this.grpOptionen.Controls.Add(this.pnlZahlungsdauer);
            this.grpOptionen.Controls.Add(this.pnlZahlungsDauerAbkuerzen);
            this.grpOptionen.Controls.Add(this.pnlDynamik);
            this.grpOptionen.Location = new System.Drawing.Point(0, 158);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new System.Drawing.Size(574, 104);
            this.grpOptionen.TabIndex = 1;
            this.grpOptionen.Text = "Optionen";
            // 
            // pnlZahlungsdauer
            // 
            // 
            // pnlZahlungsdauer.ClientArea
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
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Appearance = appearance6;
            this.infoBeitragszahlungsdauer.BackColorInternal = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.ForeColor = System.Drawing.Color.Red;
            this.infoBeitragszahlungsdauer.Location = new System.Drawing.Point(346, 0);
            this.infoBeitragszahlungsdauer.Name = "infoBeitragszahlungsdauer";
            this.infoBeitragszahlungsdauer.Size = new System.Drawing.Size(22, 22);
            this.infoBeitragszahlungsdauer.TabIndex = 10;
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
            this.cbBeitragsZahlungsdauer.TabIndex = 9;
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
            // 
            // pnlZahlungsDauerAbkuerzen.ClientArea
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
            // 
            // pnlDynamik.ClientArea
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
            this.lblHinweis.Location = new System.Drawing.Point(0, 269);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(574, 47);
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
            // PrivateRenteGNP
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpOptionen);
            this.Controls.Add(this.grpBeitrag);
            this.Name = "PrivateRenteGNP";
            this.Size = new System.Drawing.Size(577, 328);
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
    } // END Klasse PrivateRenteGNP
} // END namespace DrateMex.CustomControls.Beitragserfassung
