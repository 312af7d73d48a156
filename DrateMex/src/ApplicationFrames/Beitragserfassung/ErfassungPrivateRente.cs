/*
 * Edits a VersorgungswegRente in place and puts it back as it was unless the dialog closes with
 * OK. The constructor saves the model's values into readonly fields and builds the product-variant
 * list from the consultation type and product line. It then fills the guarantee-period combo and
 * calls fillGUI. fillGUI pushes model state into the combos and shows one of four detail controls,
 * passing them savings-phase figures from ZeitdatenService. Each change handler writes the
 * selection to the model and calls fillGUI again; the updating flag stops the combo changes made
 * by fillGUI itself from re-entering the handlers.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation;
using EvnoTo.Model.Types.Enums;
using Infragistics.Win.UltraWinGrid;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Common_Base.Enums;
using Common_UI.ApplicationImplementation.Base;
using DrateMex.CustomControls.Beitragserfassung;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;

namespace DrateMex.ApplicationFrames.Beitragserfassung
{
    public partial class ErfassungPrivateRente : UIDetailmasken
    {
        /// <summary>
        /// These readonly fields are saved in the constructor and used by OnFormClosing to write
        /// the model back when the dialog is not confirmed with OK.
        /// </summary>
        private readonly decimal anteilFENTATIAFonds;
        private readonly bool beitragDurchUserGeaendert;
        private readonly decimal beitragProMonat;
        private readonly decimal beitragsDynamik;
        private readonly Beitragsvariante beitragsvariante;
        private readonly int beitragsZahlungsdauer;
        private readonly bool beitragsZahlungsdauerKuerzen;
        private readonly eBeratungsauswahl beratungsauswahl;
        private readonly decimal einmalbeitrag;
        private readonly bool isFENTATIAVorhanden;
        private readonly ProduktVariante? produktVariante;
        private readonly VersorgungswegRente rente;
        private readonly int rentengarantiezeit;
        /// <summary>
        /// True while fillGUI runs; the ValueChanged handlers return at once, so values fillGUI
        /// assigns to the combos are not written back to the model and fillGUI does not recurse.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Stays true until the first fillGUI finishes, so cbProduktVariante_SelectedValueChanged
        /// ignores any ValueChanged raised while the constructor is still filling the combo.
        /// </summary>
        private bool firststart = true;

        public ErfassungPrivateRente(VersorgungswegRente rente, eBeratungsauswahl beratungsauswahl, Produktlinie produktlinie)
        {
            // InitializeComponent must run before the combos and labels below are touched, since
            // it creates them.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            this.rente = rente;
            this.beratungsauswahl = beratungsauswahl;
            beitragProMonat = this.rente.getSparleistungAktuellesJahr();
            einmalbeitrag = this.rente.getEinmalBeitrag();
            beitragsDynamik = this.rente.getBeitragsDynamik();
            beitragDurchUserGeaendert = this.rente.isBeitragDurchUserGeaendert();

            // The flag stays true while the dialog is open; the value saved just before is
            // restored on close without OK.
            this.rente.setBeitragDurchUserGeaendert(true);

            beitragsZahlungsdauer = this.rente.getBeitragsZahlungsdauerVI();
            produktVariante = this.rente.getProduktVariante();
            beitragsvariante = this.rente.getBeitragsvariante();
            beitragsZahlungsdauerKuerzen = this.rente.isBeitragsZahlungsdauerKuerzenVI();
            isFENTATIAVorhanden = this.rente.isFENTATIAFondsVorhanden();
            anteilFENTATIAFonds = this.rente.getAnteilFENTATIAFonds();
            rentengarantiezeit = this.rente.getRentengarantiezeitVI();

            // initialize BeitragsProduktVariante
            IListJN<KeyValuePairJN<Enum, string>> enumTextPairListBeitragsProduktVariante = new ListJN<KeyValuePairJN<Enum, string>>();

            // Standard consultation offers variants by product line; every other consultation type
            // gets GARANTIE_KOMBI and GARANTIE_RENTE_RNE with texts from EnumTextPairProvider
            // instead of the UI settings.
            if (beratungsauswahl == eBeratungsauswahl.Standardberatung)
            {
                String text;
                switch (produktlinie)
                {
                    case Produktlinie.PRODUKTLINIE1:
                        text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.GARANTIE_MONATSRENTE, Rententyp.PRIVATERENTE);
                        enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.GARANTIE_MONATSRENTE, text));
                        cbProduktVariante.Enabled = false;
                        break;
                    // Only FONDS_SPLIT is added here, so the Enabled = true set here is undone by
                    // the single-entry check after the switch.
                    case Produktlinie.PRODUKTLINIE_AST_FKP:
                        text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.FONDS_SPLIT, Rententyp.PRIVATERENTE);
                        enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.FONDS_SPLIT, text));
                        cbProduktVariante.Enabled = true;
                        break;
                    case Produktlinie.PRODUKTLINIE2:
                    case Produktlinie.PRODUKTLINIE3:
                    case Produktlinie.PRODUKTLINIE4:
                        text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.FONDS_SPLIT, Rententyp.PRIVATERENTE);
                        enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.FONDS_SPLIT, text));
                        cbProduktVariante.Enabled = false;
                        // The FONDS_GARANTIE option is added and the combo enabled for every
                        // program except "DRAMEVAN".
                        if (!Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("DRAMEVAN"))
                        {
                            text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.FONDS_GARANTIE, Rententyp.PRIVATERENTE);
                            enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.FONDS_GARANTIE, text));
                            cbProduktVariante.Enabled = true;
                        }
                        if (produktlinie == Produktlinie.PRODUKTLINIE4)
                        {
                            cbBeitragsvariante.Enabled = false;
                        }
                        break;
                }
            }
            else
            {
                enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.GARANTIE_KOMBI,
                                                                                             EnumTextPairProvider.
                                                                                                 getEnumTextPair(
                                                                                                     ProduktVariante.
                                                                                                         GARANTIE_KOMBI).
                                                                                                 getText()));
                enumTextPairListBeitragsProduktVariante.add(new KeyValuePairJN<Enum, string>(ProduktVariante.GARANTIE_RENTE_RNE,
                                                                                             EnumTextPairProvider.
                                                                                                 getEnumTextPair(
                                                                                                     ProduktVariante.
                                                                                                         GARANTIE_RENTE_RNE).
                                                                                                 getText()));
            }
            // The combo's ValueMember and DisplayMember map to Key and Value, so Value holds the
            // ProduktVariante enum.
            cbProduktVariante.DataSource = enumTextPairListBeitragsProduktVariante;
            // With one entry there is nothing to choose, so the combo is disabled whatever the
            // switch set.
            if (enumTextPairListBeitragsProduktVariante.size() == 1)
            {
                cbProduktVariante.Enabled = false;
            }

            // Replaces the designer placeholder text with the customer's retirement age, e.g. 67
            // gives "67 Jahre".
            lblRentenbeginnalter.Text = String.Format("{0} Jahre",
                                                      Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
            lblVersicherungsbeginn.Text = this.rente.getVersicherungsbeginnVI().toShortDateString();

            InitializeCbRentengarantiezeit();

            fillGUI();
        }

        /// <summary>
        /// Public so callers can refresh the form from the current model. The whole body runs with
        /// updating set, and it returns at once if called while it is already running.
        /// </summary>
        public void fillGUI()
        {
            if (updating)
                return;
            updating = true;

            cbProduktVariante.Value = rente.getProduktVariante();

            // For any variant other than FONDS_GARANTIE the contribution-variant combo is rebound
            // to all Beitragsvariante values. FONDS_GARANTIE leaves the combo as bound and forces
            // FESTE_BEITRAGSHOEHE in the model.
            if (rente.getProduktVariante() != ProduktVariante.FONDS_GARANTIE || rente.getProduktVariante() == null)
            {
                cbBeitragsvariante.DisplayMember = "Value";
                cbBeitragsvariante.ValueMember = "Key";
                cbBeitragsvariante.DataSource =
                    EnumTextPairProvider.getAvailableEnumsWithText(typeof (Beitragsvariante));
                cbBeitragsvariante.Value = rente.getBeitragsvariante();
            }
            else
            {
                rente.setBeitragsvariante(Beitragsvariante.FESTE_BEITRAGSHOEHE);
            }
            // Enabled on every pass; the FONDS_GARANTIE case below disables it again.
            cbBeitragsvariante.Enabled = true;


            // Builds time data from insurance start, retirement year, the configured savings-years
            // setting and yearly payment. Its whole-year count and final-year payment count go to
            // the GNP, XRP and FKP controls; OBVARA receives only the model.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(),
                                                                rente.getRentenbeginnJahr(),
                                                                ConfigManager.getInstance().
                                                                    getApplicationSettings().getSetzungAnsparjahre(),
                                                                Zahlungsweise.JAEHRLICHE);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            int anzahlJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();
            int anzahlZahlungenInEndjahr = zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr();

            // All four detail controls sit at the same position, so each case makes exactly one
            // visible. A variant not listed here, or null, leaves visibility unchanged.
            switch (rente.getProduktVariante())
            {
                case ProduktVariante.GARANTIE_RENTE_RNE:
                case ProduktVariante.GARANTIE_KOMBI:
                    privateRenteOBVARA1.Visible = true;
                    privateRenteOBVARA1.setData(rente);
                    privateRenteGNP1.Visible = false;
                    privateRenteXRP1.Visible = false;
                    privateRenteFKP1.Visible = false;
                    infoBeitragsvariante.Visible = false;
                    break;
                case ProduktVariante.GARANTIE_RENTE:
                case ProduktVariante.GARANTIE_MONATSRENTE:
                    privateRenteOBVARA1.Visible = false;
                    privateRenteGNP1.Visible = true;
                    privateRenteXRP1.Visible = false;
                    privateRenteFKP1.Visible = false;
                    privateRenteGNP1.setData(rente, anzahlJahreAnsparphase, anzahlZahlungenInEndjahr);
                    infoBeitragsvariante.Visible = true;
                    break;

                case ProduktVariante.FONDS_SPLIT:
                    privateRenteOBVARA1.Visible = false;
                    privateRenteGNP1.Visible = false;
                    privateRenteXRP1.Visible = true;
                    privateRenteFKP1.Visible = false;
                    privateRenteXRP1.setData(rente, anzahlJahreAnsparphase, anzahlZahlungenInEndjahr);
                    infoBeitragsvariante.Visible = true;
                    break;

                case ProduktVariante.FONDS_GARANTIE:
                    privateRenteOBVARA1.Visible = false;
                    privateRenteGNP1.Visible = false;
                    privateRenteXRP1.Visible = false;
                    privateRenteFKP1.Visible = true;
                    cbBeitragsvariante.Enabled = false;

                    privateRenteFKP1.setData(rente, anzahlJahreAnsparphase, anzahlZahlungenInEndjahr);
                    infoBeitragsvariante.Visible = true;
                    break;
            }

            // Cleared only after the first complete pass, which from then on lets product-variant
            // changes reach the model.
            firststart = false;
            updating = false;
        }

        /// <summary>
        /// The guarantee-period row exists only for standard consultation and is hidden otherwise.
        /// </summary>
        private void InitializeCbRentengarantiezeit()
        {
            cbRentengarantiezeit.Items.Clear();
            if (beratungsauswahl == eBeratungsauswahl.Standardberatung)
            {
                pnlRentengarantiezeit.Visible = true;
                // Offers 0 up to the lesser of 85 minus the retirement age and 23. E.g. age 67
                // gives 18, so items 0–18; age 60 gives 25, capped to 23. An age above 85 makes
                // the bound negative and adds no items.
                int bisJahre = Math.Min(85 - Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI), 23);
                for (int i = 0; i <= bisJahre; i++)
                {
                    cbRentengarantiezeit.Items.Add(i);
                }
                cbRentengarantiezeit.Value = rente.getRentengarantiezeitVI();
                // If the combo holds no value after taking the model's period, 5 years is
                // preselected.
                if (cbRentengarantiezeit.Value == null)
                {
                    cbRentengarantiezeit.Value = 5;
                }
            }
            else
            {
                pnlRentengarantiezeit.Visible = false;
            }
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close so OnFormClosing can tell confirmation from
            // cancellation.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Any close without OK, whether by the cancel button or the window frame, restores the
        /// values saved in the constructor. The individual setters follow setValues, so their
        /// restored values are the ones left in the model.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (DialogResult != DialogResult.OK)
            {
                rente.setBeitragsZahlungsdauerKuerzenVI(beitragsZahlungsdauerKuerzen);
                rente.setBeitragsZahlungsdauerVI(beitragsZahlungsdauer);
                rente.setFENTATIAFondsVorhanden(isFENTATIAVorhanden);
                // The FENTATIA share is restored only when the fund was present at open; otherwise the
                // earlier share value is left as the model has it.
                if (isFENTATIAVorhanden)
                {
                    rente.setAnteilFENTATIAFonds(anteilFENTATIAFonds);
                }
                rente.setValues(true, Beitragsvorgabe.STANDARD, beitragProMonat, beitragsDynamik, produktVariante, true);
                rente.setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
                rente.setEinmalBeitrag(einmalbeitrag);
                rente.setBeitragsvariante(beitragsvariante);
                rente.setRentengarantiezeitVI(rentengarantiezeit);
            }
            base.OnFormClosing(e);
        }

        /// <summary>
        /// Ignored while fillGUI is filling the combo. Otherwise it writes the chosen variant to
        /// the model with amounts reset to zero, then refreshes the form.
        /// </summary>
        private void cbBeitragsvariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            Beitragsvariante cbValue = (Beitragsvariante) cbBeitragsvariante.Value;
            if (rente.getProduktVariante() == ProduktVariante.FONDS_GARANTIE)
            {
                // FONDS_GARANTIE allows only a fixed contribution amount, whatever the combo
                // shows.
                cbValue = Beitragsvariante.FESTE_BEITRAGSHOEHE;
            }
            // The previous variant is read before setValues so the check below can see whether it
            // actually changed.
            Beitragsvariante beitragsvariante = rente.getBeitragsvariante();
            if (rente.getProduktVariante() == ProduktVariante.FONDS_SPLIT)
            {
                // FONDS_SPLIT uses the six-argument setValues; the other variants use the
                // seven-argument overload with false as the last argument.
                rente.setValues(rente.getProduktVariante(), (decimal) 0.0, (decimal) 0.0, cbValue, false, (decimal) 0.0);
            }
            else
            {
                rente.setValues(rente.getProduktVariante(), (decimal) 0.0, (decimal) 0.0, cbValue, false, (decimal) 0.0,
                                false);
            }
            // Only in standard consultation, and only when the variant has just switched to
            // FESTE_BEITRAGSDYNAMIK, the offer-printing notice is shown modally before the form is
            // refreshed.
            if (beratungsauswahl == eBeratungsauswahl.Standardberatung &&
                beitragsvariante != rente.getBeitragsvariante() &&
                rente.getBeitragsvariante() == Beitragsvariante.FESTE_BEITRAGSDYNAMIK)
            {
                InfoBoxMitBerechnungssoftware infoBoxBeitragserfassungHinweisAngebotsdruck =
                    new InfoBoxMitBerechnungssoftware("InfoBeitragserfassungHinweisAngebotsdruck",
                                                      "Hinweis zur Angebotserstellung");
                infoBoxBeitragserfassungHinweisAngebotsdruck.ShowDialog();
            }
            fillGUI();
        }

        /// <summary>
        /// Ignored during fillGUI and before the first fill completes. Otherwise it sets the new
        /// product variant with zero amounts, keeping the current contribution variant. fillGUI
        /// then switches the detail control.
        /// </summary>
        private void cbProduktVariante_SelectedValueChanged(object sender, EventArgs e)
        {
            if (updating || firststart)
                return;
            var cbValue = (ProduktVariante) cbProduktVariante.Value;
            rente.setValues(cbValue, (decimal) 0.0, (decimal) 0.0, rente.getBeitragsvariante(), false, (decimal) 0.0,
                            false);
            fillGUI();
        }

        /// <summary>
        /// Shows on demand the same notice the contribution-variant handler shows when
        /// FESTE_BEITRAGSDYNAMIK is chosen.
        /// </summary>
        private void infoBeitragsvariante_Click(object sender, EventArgs e)
        {
            InfoBoxMitBerechnungssoftware infoBoxBeitragserfassungHinweisAngebotsdruck =
                new InfoBoxMitBerechnungssoftware("InfoBeitragserfassungHinweisAngebotsdruck",
                                                  "Hinweis zur Angebotserstellung");
            infoBoxBeitragserfassungHinweisAngebotsdruck.ShowDialog();
        }

        /// <summary>
        /// Writes the selected guarantee period in years to the model, then calls fillGUI so the
        /// detail controls reflect it. The combo items are the ints added in
        /// InitializeCbRentengarantiezeit.
        /// </summary>
        private void cbRentengarantiezeit_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            rente.setRentengarantiezeitVI((int) cbRentengarantiezeit.Value);
            fillGUI();
        }
    }
}
