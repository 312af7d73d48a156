/*
 * Edits the contribution data of a VersorgungswegRente and keeps the screen in step with it.
 * setData stores the model and calls fillGUI, which derives the shown amounts, labels, read-only
 * states, panel states and the list of payment-duration years from the model. Each edit handler
 * writes one value back into the model and calls fillGUI again, so the whole screen is rebuilt
 * after every change. Setting control values inside fillGUI raises the same change and validation
 * events, so every such handler returns early while the updating flag is set.
 */
using System;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Common_UI.Vorsorgeaufwendungen;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Config;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using EvraRia.Collection;
using Common_Base_Calc.Types.Finance;

namespace DrateMex.CustomControls.Beitragserfassung {
    public partial class BasisrenteOBVARA : Common_UI.ApplicationImplementation.Base.UIBasisControl {
        /// <summary>
        /// Model edited by this control; it stays null until setData runs, and fillGUI and every
        /// edit handler dereference it.
        /// </summary>
        private VersorgungswegRente rente;
        /// <summary>
        /// True only while fillGUI is writing values into the controls, so the change events this
        /// raises are not written back into the model.
        /// </summary>
        private Boolean updating = false;
        /// <summary>
        /// Rebuilt on every fillGUI run. It supplies the upper bound of the payment-duration list
        /// and the end-year data used by btnVorsorgeaufwendungen_Click.
        /// </summary>
        private ZeitdatenService zeitdatenService;


        public BasisrenteOBVARA() {
            this.InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
            // Without an application context the constructor stops here, and both combos stay
            // empty.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }

            // Fills the binding source with value/text pairs of Beitragsvorgabe; cbBeitragsvorgabe
            // shows the text and uses the enum value as its Value.
            foreach (KeyValuePairJN<Enum, String> kvp in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(new Beitragsvorgabe().GetType())) {
                this.bindingBeitragsvorgabe.Add(kvp);
            }

            BeitragsdynamikStateHandler.fillCombo(this.cbBeitragsdynamik, false);
        }

        /// <summary>
        /// Entry point for the control: stores the model, then builds the screen from it.
        /// </summary>
        public void setData(VersorgungswegRente rente) {
            this.rente = rente;
            this.fillGUI();
        }

        public override void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;
            cbBeitragsvorgabe.Value = rente.getBeitragsvorgabe();

            // Scale factors between the model and the shown period. With the defaults, the annual
            // maximum of 24000 is shown as 2000 per month. The first-year variants use jahren 1
            // and zahlungenImJahr 12, so a Bruttobeitrag of 150 is shown as 1800 for the first
            // year.
            int jahren = 12;
            int zahlungenImJahr = 1;

            //Neuberechnung der Anzahl der Ansparjahre
            IInputZeitdaten zeitdatenInput
                = new InputZeitdaten(rente.getVersicherungsbeginnVI(), rente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.einmalBeitrag);

            // The service's output provides the number of savings years for the payment-duration
            // list below.
            zeitdatenService = new ZeitdatenService(zeitdatenInput);

            switch (rente.getBeitragsvariante()) {
                case (Beitragsvariante.gleicheMonatsRenten):
                    neEinmalbeitrag.ReadOnly = true;
                    cbBeitragsvorgabe.Enabled = true;

                    // In the monthly variant the Beitragsvorgabe decides which of the two amounts
                    // the user types; the other field is read-only.
                    if (rente.getBeitragsvorgabe() == Beitragsvorgabe.sparleistung) {
                        neSparleistung.ReadOnly = false;
                        neNettobeitrag.ReadOnly = true;
                    } else {
                        neSparleistung.ReadOnly = true;
                        neNettobeitrag.ReadOnly = false;
                    }

                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
                    lblGesamtbeitrag.Text = "= Bruttobeitrag pro Monat";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
                    lblNettobeitrag.Text = "= Nettobeitrag pro Monat";

                    break;
                case (Beitragsvariante.ersteJahresrente):
                    jahren = 1;
                    zahlungenImJahr = 12;

                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Jahr";
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";

                    neSparleistung.ReadOnly = true;
                    neEinmalbeitrag.ReadOnly = false;
                    neNettobeitrag.ReadOnly = true;

                    cbBeitragsvorgabe.Enabled = false;
                    break;
                // Same as ersteJahresrente except that neSparleistung stays editable; the options
                // panels further down stay enabled for this variant too.
                case (Beitragsvariante.ersteYearsRenteNeu):
                    jahren = 1;
                    zahlungenImJahr = 12;

                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Jahr";
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";

                    neSparleistung.ReadOnly = false;
                    neEinmalbeitrag.ReadOnly = false;
                    neNettobeitrag.ReadOnly = true;

                    cbBeitragsvorgabe.Enabled = false;
                    break;
            }



            // +++ danach die GUI initialisieren              

            naHoechstBeitrag.Value = rente.getMaximaleSparleistung() / jahren;

            // The model holds an annual amount and this field is always per month, whatever the
            // variant, so the value is divided by 12.
            neSparleistung.Value = rente.getSparleistungAktuellesJahr() / 12;
            this.neEinmalbeitrag.Value = rente.getEinmalBeitrag();
            naGesamtErstesJahr.Value = (rente.getBruttobeitrag()) * zahlungenImJahr;
            naSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphaseFaktor();
            neNettobeitrag.Value = rente.getNettobeitrag() * zahlungenImJahr;

            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, rente.getBeitragsDynamik());
            rdbBeitragsZahlungsdauerKuerzenJA.Checked = rente.isBeitragsZahlungsdauerKuerzenVI();
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !rente.isBeitragsZahlungsdauerKuerzenVI();

            // The list is rebuilt on each run and covers 5 up to the number of savings years,
            // inclusive. For example, 20 years gives the 16 entries 5 to 20, and fewer than 5
            // years leaves the list empty.
            cbBeitragsZahlungsdauer.Items.Clear();
            if (rente.isBeitragsZahlungsdauerKuerzenVI()) {
                cbBeitragsZahlungsdauer.Enabled = true;

                for (int i = 5; i <= zeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase(); i++) {
                    cbBeitragsZahlungsdauer.Items.Add(i);
                }

                cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauerVI();
            } else {
                cbBeitragsZahlungsdauer.Enabled = false;
            }

            if (rente.getBeitragsvariante() == Beitragsvariante.ersteJahresrente) {
                pnlDynamik.Enabled = false;
                pnlZahlungsDauerAbkuerzen.Enabled = false;
                pnlZahlungsdauer.Enabled = false;
            } else {
                pnlDynamik.Enabled = true;
                pnlZahlungsDauerAbkuerzen.Enabled = true;
                pnlZahlungsdauer.Enabled = true;
            }

            // Tabbing skips the fields that fillGUI has just made read-only.
            neSparleistung.TabStop = !neSparleistung.ReadOnly;
            neNettobeitrag.TabStop = !neNettobeitrag.ReadOnly;
            neEinmalbeitrag.TabStop = !neEinmalbeitrag.ReadOnly;

            updating = false;
        }

        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            rente.setBeitragsvorgabe((Beitragsvorgabe?)cbBeitragsvorgabe.Value);
            this.fillGUI();
        }

        private void neSparleistung_Validated(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            // Converts the monthly input to the annual figure the model stores. With a maximum
            // set, the savings plus the Einmalbeitrag may not exceed it. For example, with a
            // maximum of 24000 and an Einmalbeitrag of 6000, an input of 2000 per month (24000) is
            // over 18000. The message then quotes 1500 per month, and 18000 is stored.
            Decimal sparleistungAktuellesJahr = neSparleistung.Value * 12;
            if (this.rente.isHatMaximaleSparleistung() && sparleistungAktuellesJahr > (this.rente.getMaximaleSparleistung() - this.rente.getEinmalBeitrag())) {
                new CustomMessageBox("Der eingegebene Beitrag übersteigt den Höchstbeitrag von monatlich " + string.Format("{0:C2}", (this.rente.getMaximaleSparleistung() - this.rente.getEinmalBeitrag()) / 12) + ".", "Hinweis").ShowDialog();
                rente.setSparleistungAktuellesJahr(this.rente.getMaximaleSparleistung() - this.rente.getEinmalBeitrag());
            } else {
                rente.setSparleistungAktuellesJahr(sparleistungAktuellesJahr);
            }
            this.fillGUI();
        }

        private void neEinmalbeitrag_Validated(object sender, EventArgs e) {
            if (updating) {
                return;
            }

            Decimal einmalBeitrag = neEinmalbeitrag.Value;
            // Same cap seen from the Einmalbeitrag side. With a maximum of 24000 and annual
            // savings of 18000, an input of 10000 is reduced to 6000.
            if (this.rente.isHatMaximaleSparleistung() && einmalBeitrag > (this.rente.getMaximaleSparleistung() - this.rente.getSparleistungAktuellesJahr())) {
                new CustomMessageBox("Der eingegebene Beitrag übersteigt den Höchstbeitrag von " + string.Format("{0:C2}", (this.rente.getMaximaleSparleistung() - this.rente.getSparleistungAktuellesJahr())) + ".", "Hinweis").ShowDialog();
                rente.setEinmalBeitrag(this.rente.getMaximaleSparleistung() - this.rente.getSparleistungAktuellesJahr());
            } else {
                rente.setEinmalBeitrag(einmalBeitrag);
            }

            this.fillGUI();
        }

        private void btnVorsorgeaufwendungen_Click(object sender, EventArgs e) {
            this.Cursor = System.Windows.Forms.Cursors.WaitCursor;
            // The calculation year comes from the application's Berechnungsdatum. The savings
            // amount is built from the end-year start date and payment count of the
            // zeitdatenService left by the last fillGUI.
            InputVorsorgeaufwendungen input = new InputVorsorgeaufwendungen(this.Kunde, Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.Kompakteingabe);
            input.setSparleistungBasisrente(rente.getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()));
            VorsorgeaufwendungenScreenNeu screen = new VorsorgeaufwendungenScreenNeu(input, false, true, null);
            screen.Titel = VorsorgeaufwendungenTexte.varTitelBasisrente();
            // The cursor is reset before the modal dialog opens, so the wait cursor is not shown
            // while the dialog is in use.
            this.Cursor = System.Windows.Forms.Cursors.Default;
            screen.ShowDialog(this);
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            // Acts only when the field is editable, which is the monthly variant with a
            // Beitragsvorgabe other than sparleistung. The monthly net amount is then stored as an
            // annual figure.
            if (neNettobeitrag.ReadOnly) {
                return;
            }

            Decimal nettoBeitrag = neNettobeitrag.Value * 12;
            rente.setNettobeitragVI(nettoBeitrag);
            this.fillGUI();
        }

        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            Decimal dynamik = BeitragsdynamikStateHandler.getSelectedValue(cbBeitragsdynamik);
            rente.setBeitragsDynamik(dynamik);
            this.fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            // The items of this combo are the ints added by fillGUI.
            rente.setBeitragsZahlungsdauerVI((Int32)cbBeitragsZahlungsdauer.Value);
            this.fillGUI();
        }

        /// <summary>
        /// Only the ja button is wired. Checking nein unchecks ja in the same panel and raises this
        /// handler, so both choices reach the model.
        /// </summary>
        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            rente.setBeitragsZahlungsdauerKuerzenVI(rdbBeitragsZahlungsdauerKuerzenJA.Checked);
            this.fillGUI();
        }

        private void btnHoechstbeitrag_Click(object sender, EventArgs e) {
            // Read-only info dialog on the model; the screen is not refreshed afterwards.
            InfoBasisrenteHoechstBeitrag infoDialog = new InfoBasisrenteHoechstBeitrag(rente, "InfoKuerzungsbetrag", true);
            infoDialog.ShowDialog(this);
        }

        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e) {
            this.openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }
    }
}
