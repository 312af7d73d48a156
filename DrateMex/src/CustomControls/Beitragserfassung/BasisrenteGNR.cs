/*
 * Edits the contribution settings of a VersorgungswegRente pension object and shows the amounts
 * derived from them. setData stores the object and calls fillGUI, which rebuilds every value,
 * editable state, label text and panel visibility from that object. Each event handler writes one
 * input back through a setter on the object and then calls fillGUI again, so the object holds the
 * state and the screen is redrawn after each change. The updating flag makes handlers that fire
 * while fillGUI assigns control values return without writing anything back. setData must run
 * before fillGUI or any handler, since all of them dereference rente without a null check.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_UI.Vorsorgeaufwendungen;
using BriroBex.Common;
using Common_Base_Calc.Types;
using EvnoTo.Common;

namespace DrateMex.CustomControls.Beitragserfassung
{
    public partial class BasisrenteGNR : UIBasisControl
    {
        /// <summary>
        /// Set only by setData; fillGUI and every handler read it, so any input event before
        /// setData would dereference null.
        /// </summary>
        VersorgungswegRente rente;
        /// <summary>
        /// True only while fillGUI runs; every handler checks it first, so values assigned by
        /// fillGUI do not flow back into setters and start another refresh.
        /// </summary>
        bool updating;
        /// <summary>
        /// Replaced on every fillGUI from the object's insurance start, pension start year and
        /// configured saving years. btnVorsorgeaufwendungen_Click reads it, so that button needs at
        /// least one completed fillGUI.
        /// </summary>
        ZeitdatenService zeitdatenService = null;

        /// <summary>
        /// Erzeugt ein BasisrenteControl
        /// </summary>
        public BasisrenteGNR()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // Without an application context the constructor returns before filling the data
            // sources, so the contribution, dynamics and fund combos stay empty.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Each Beitragsvorgabe value with its display text goes into the binding source; the
            // combo shows Value and stores Key, so its Value is the enum itself, which
            // cbBeitragsvorgabe_SelectedIndexChanged casts back.
            foreach (KeyValuePairJN<Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Beitragsvorgabe)))
            {
                this.bindingBeitragsvorgabe.Add(pair);
            }
            BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, false);

            // The fund list for product GNR is wrapped in its own binding source; Key is the
            // stored value that fillGUI assigns from getFendeDor and the handler writes back.
            ddlFreierFond.DataSource = new System.Windows.Forms.BindingSource(ValberelFund.getFunds(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNR), null);
            ddlFreierFond.ValueMember = "Key";
            ddlFreierFond.DisplayMember = "Value";
        }

        #region SetData/FillGUI

        /// <summary>
        /// Setzt die Beitrags-Daten in die Eingabemaske
        /// </summary>
        public void setData(VersorgungswegRente rente)
        {
            this.rente = rente;
            fillGUI();
        }

        /// <summary>
        /// füllt die GUI-Felder entsprechend der DB-Daten
        /// </summary>
        public override void fillGUI()
        {
            // Re-entry guard: a handler fired by a value assigned below calls fillGUI only after
            // its own updating check, and a nested call would return here anyway.
            if (updating)
            {
                return;
            }
            updating = true;
            this.SuspendLayout();
            this.Cursor = Cursors.WaitCursor;

            cbBeitragsvorgabe.Value = rente.getBeitragsvorgabe();

            // Amounts are converted for display with two factors. For the running contribution,
            // the maximum and tax saving are divided by 12 and the gross and net amounts are shown
            // unchanged; e.g. a maximum of 24000 shows 2000. The other two variants switch to 1
            // and 12, so a maximum of 24000 shows 24000 and a gross amount of 150 shows 1800.
            int multiplikatorBeitragsbasis = 12;
            int multiplikatorJahreBeitrag = 1;
            // The time data always use monthly payment; the saving-phase year count from here
            // drives the duration choices and the warning text below.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(), rente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
            zeitdatenService = new ZeitdatenService(inputZeitdaten);

            // A variant not listed here keeps the factors 12 and 1 and leaves the read-only
            // states, the combo's enabled state and the labels as they were.
            switch (rente.getBeitragsvariante())
            {
                case Common_Base_Calc.Types.Enums.Beitragsvariante.VARIANTE_LAUFENDER_BEITRAG:
                    neEinmalbeitrag.ReadOnly = true;
                    // bei der Beitragsvarainte laufender Beitrag muss die Beitragsvorgabe aktiv sein
                    cbBeitragsvorgabe.Enabled = true;
                    // With the SPARLEISTUNG default the monthly savings are entered and the net
                    // amount is only shown; otherwise the net amount is the input and the savings
                    // field is read-only.
                    if (rente.getBeitragsvorgabe() == Beitragsvorgabe.SPARLEISTUNG)
                    {
                        neSparleistung.ReadOnly = false;
                        neNettobeitrag.ReadOnly = true;
                    }
                    else
                    {
                        neSparleistung.ReadOnly = true;
                        neNettobeitrag.ReadOnly = false;
                    }
                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
                    lblGesamtbeitrag.Text = "= Bruttobeitrag pro Monat";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
                    lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
                    break;
                case Common_Base_Calc.Types.Enums.Beitragsvariante.VARIANTE_EINMALBEITRAG:
                    // es erfolgt hier die Berechnung des Höchstbeitrages bzw. der Gesamtleistung im ersten Jahr der Ansparphase!
                    multiplikatorBeitragsbasis = 1;
                    multiplikatorJahreBeitrag = 12;
                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Jahr";
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                    neSparleistung.ReadOnly = true;
                    neEinmalbeitrag.ReadOnly = false;
                    neNettobeitrag.ReadOnly = true;
                    cbBeitragsvorgabe.Enabled = false;
                    break;
                case Common_Base_Calc.Types.Enums.Beitragsvariante.VARIANTE_ENDWERT:
                    // es erfolgt hier die Berechnung des Höchstbeitrages bzw. der Gesamtleistung im ersten Jahr der Ansparphase!
                    multiplikatorBeitragsbasis = 1;
                    multiplikatorJahreBeitrag = 12;
                    lblMaximalbeitrag.Text = "Höchstbeitrag pro Jahr";
                    lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                    lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                    lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                    // Unlike the single-contribution case, both the running savings and the single
                    // contribution can be entered here.
                    neSparleistung.ReadOnly = false;
                    neEinmalbeitrag.ReadOnly = false;
                    neNettobeitrag.ReadOnly = true;
                    cbBeitragsvorgabe.Enabled = false;
                    break;
            }
            naHoechstBeitrag.Value = rente.getMaximaleSparleistung() / multiplikatorBeitragsbasis;
            // Savings are kept as a yearly figure and always shown per month, whatever the
            // variant; e.g. 2400 shows 200. neSparleistung_Validated multiplies by 12 on the way
            // back.
            neSparleistung.Value = rente.getSparleistungAktuellesJahr() / 12;
            neEinmalbeitrag.Value = rente.getEinmalBeitrag();
            naGesamtErstesJahr.Value = rente.getBruttobeitrag() * multiplikatorJahreBeitrag;
            naSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphase() / multiplikatorBeitragsbasis;
            neNettobeitrag.Value = rente.getNettobeitrag() * multiplikatorJahreBeitrag;

            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, rente.getBeitragsDynamik());

            // Setting Checked here raises rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged, which
            // returns at its updating check.
            rdbBeitragsZahlungsdauerKuerzenJA.Checked = rente.isBeitragsZahlungsdauerKuerzenVI();
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !rente.isBeitragsZahlungsdauerKuerzenVI();
            // The duration list is rebuilt on every refresh, because its bounds depend on the
            // product variant and on the current saving years.
            this.cbBeitragsZahlungsdauer.Items.Clear();

            if (rente.isBeitragsZahlungsdauerKuerzenVI())
            {
                this.cbBeitragsZahlungsdauer.Enabled = true;

                // Choices run from 5 to the number of saving years, or for STAT from 10 to at most
                // 35; e.g. 40 saving years under STAT give 10 to 35, which is 26 entries. If the
                // upper bound is below the lower one, the list stays empty.
                int minAnsparjahreVIAusProdukt = 5;
                int maxAnsparjahreVIAusProdukt = zeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase();

                if (rente.getProduktVariante() == ProduktVariante.STAT)
                {
                    minAnsparjahreVIAusProdukt = 10;
                    maxAnsparjahreVIAusProdukt = Math.Min(zeitdatenService.getOutputZeitdaten().getAnzahlJahreAnsparphase(), 35);
                }

                for (int i = minAnsparjahreVIAusProdukt; i <= maxAnsparjahreVIAusProdukt; ++i)
                {
                    this.cbBeitragsZahlungsdauer.Items.Add(i);
                }

                cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauerVI();
            }
            else
            {
                this.cbBeitragsZahlungsdauer.Enabled = false;
            }

            // Assigning the fund raises ddlFreierFond_ValueChanged, which returns at its updating
            // check.
            ddlFreierFond.Value = rente.getFendeDor();


            // The STAT variant hides both FENTATIA rows entirely.
            if (rente.getProduktVariante() == ProduktVariante.STAT)
            {
                pnlFENTATIAVorhanden.Visible = false;
                pnlFENTATIAAnteil.Visible = false;
            }
            else
            {
                pnlFENTATIAVorhanden.Visible = true;
                pnlFENTATIAAnteil.Visible = true;
                // From an age above 68 the FENTATIA choice is locked and the share field only shows the
                // recommended value, not one the customer sets.
                if (Kunde.getInteressent().getAlter() > 68)
                {
                    // In this branch the radio buttons' Checked states and the share value are not
                    // reloaded from rente; they keep whatever the controls showed before.
                    neFENTATIAAnteil.Enabled = false;
                    rdbFENTATIAFondsJa.Enabled = false;
                    rdbFENTATIAFondsNein.Enabled = false;
                    lblFENTATIAAnteil.Text = "empfohlener Anteil in % des Beitrags";
                }
                else
                {
                    rdbFENTATIAFondsJa.Enabled = true;
                    rdbFENTATIAFondsNein.Enabled = true;
                    rdbFENTATIAFondsJa.Checked = rente.isFENTATIAFondsVorhanden();
                    rdbFENTATIAFondsNein.Checked = !rente.isFENTATIAFondsVorhanden();
                    neFENTATIAAnteil.Value = rente.getAnteilFENTATIAFonds();

                    // The share field is editable only when an individual FENTATIA choice is set;
                    // otherwise it shows the value as a recommendation.
                    if (rente.isFENTATIAFondsVorhanden())
                    {
                        neFENTATIAAnteil.Enabled = true;
                        lblFENTATIAAnteil.Text = "gewünschter Anteil in % des Beitrags";
                    }
                    else
                    {
                        neFENTATIAAnteil.Enabled = false;
                        lblFENTATIAAnteil.Text = "empfohlener Anteil in % des Beitrags";
                    }
                }
            }
            // Freier Fond nur sichtbar, wenn Anteil einstellbar und nicht auf 100% gesetzt.
            pnlFreierFond.Visible = this.pnlFENTATIAAnteil.Enabled && rente.getAnteilFENTATIAFonds() < 1 && !Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("DRAMEVAN");


            // A single contribution disables dynamics, shortening and duration together,
            // regardless of the values stored for them.
            if (rente.getBeitragsvariante() == Common_Base_Calc.Types.Enums.Beitragsvariante.VARIANTE_EINMALBEITRAG)
            {
                pnlDynamik.Enabled = false;
                pnlZahlungsDauerAbkuerzen.Enabled = false;
                pnlZahlungsdauer.Enabled = false;
            }
            else
            {
                pnlDynamik.Enabled = true;
                pnlZahlungsDauerAbkuerzen.Enabled = true;
                pnlZahlungsdauer.Enabled = true;
            }

            // Tab stops follow editability, so tabbing only visits the amount fields that accept
            // input in the current variant.
            neSparleistung.TabStop = !neSparleistung.ReadOnly;
            neNettobeitrag.TabStop = !neNettobeitrag.ReadOnly;
            neEinmalbeitrag.TabStop = !neEinmalbeitrag.ReadOnly;

            // The warning comes from ValidityCheck using the current amounts, ages, variant,
            // FENTATIA settings and time data; the label is hidden whenever that text is null or
            // empty.
            lblHinweis.Text = ValidityCheck.getErrorText(rente.getRententyp(), rente.getProduktVariante(), rente.getSparleistungAktuellesJahr(), rente.getEinmalBeitrag(), Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI), Kunde.getInteressent().getAlterExakt(rente.getVersicherungsbeginnVI()), rente.getBeitragsvariante(), VIPA.VI, rente.getAnteilFENTATIAFonds(), rente.isFENTATIAFondsVorhanden(), Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente(), zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr(), false, false);
            lblHinweis.Visible = !StringUtilJN.isNullOrEmpty(lblHinweis.Text);

            this.Cursor = Cursors.Default;

            // Cleared before layout resumes and before returning, so later user edits reach the
            // handlers again.
            updating = false;
            this.ResumeLayout(false);

        }
        #endregion

        #region Events

        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The stored default decides on the next refresh which of the savings and net fields
            // is editable in the running variant.
            rente.setBeitragsvorgabe((Beitragsvorgabe)cbBeitragsvorgabe.Value);
            fillGUI();
        }

        private void neSparleistung_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // Es wurde eine Jahressparleistung erzeugt.
            decimal jahresSparleistung = neSparleistung.Value * 12;
            // Absprachegemäß werden die eingegebenen Werte bei Überschreitung auf das Maximum reduziert.
            if (rente.isHatMaximaleSparleistung() && jahresSparleistung > rente.getMaximaleSparleistung() - rente.getEinmalBeitrag())
            {
                // The yearly savings may not exceed the maximum minus the single contribution, and
                // only when the object has a maximum. Example: maximum 20000, single 8000, monthly
                // input 1200 gives 14400 > 12000, so the message shows 1000 per month and 12000 is
                // stored.
                new CustomMessageBox(String.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von monatlich {0:C2}." , ((rente.getMaximaleSparleistung() - rente.getEinmalBeitrag() ) / 12)), "Hinweis").ShowDialog();
                rente.setSparleistungAktuellesJahr(rente.getMaximaleSparleistung() - rente.getEinmalBeitrag());
            }
            else
            {
                rente.setSparleistungAktuellesJahr(jahresSparleistung);
            }
            fillGUI();
        }

        private void neEinmalbeitrag_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The single contribution is capped by the maximum minus the yearly savings. Example:
            // maximum 20000, savings 12000, input 10000 exceeds 8000, so the message appears and
            // 8000 is stored.
            decimal eingegebenerEinmalbeitrag = neEinmalbeitrag.Value;
            // Absprachegemäß werden die eingegebenen Werte bei Überschreitung auf das Maximum reduziert.
            if (rente.isHatMaximaleSparleistung() && eingegebenerEinmalbeitrag > rente.getMaximaleSparleistung() - rente.getSparleistungAktuellesJahr())
            {
                new CustomMessageBox(String.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von {0:C2}.", (rente.getMaximaleSparleistung() - rente.getSparleistungAktuellesJahr())), "Hinweis").ShowDialog();
                rente.setEinmalBeitrag(rente.getMaximaleSparleistung() - rente.getSparleistungAktuellesJahr());
            }
            else
            {
                rente.setEinmalBeitrag(eingegebenerEinmalbeitrag);
            }

            fillGUI();
        }

        private void btnVorsorgeaufwendungen_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            // The expenses dialog is built for the customer and the calculation year, with the
            // current yearly savings turned into an amount from the end-year start date and
            // payment count of zeitdatenService.
            InputVorsorgeaufwendungen inputMascheAufwendungen = new InputVorsorgeaufwendungen(Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.RUERUP);
            // rente.getSparleistungAktuellesJahr() ist in der Ansparphase immer in der Aufrufzeit gültig
            inputMascheAufwendungen.setSparleistungBasisrente(rente.getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()));
            // Rückwärtskompatibilität: Zur Aufrechterhaltung des Aufrufverhaltens, dass bei der Beitragserfassung auch die Vorsorgeaufwendungen mit ID == AnzahlJahreKonstantAmEnde und MonatLetztesJahr == 12 als Basrenten-Beitrag erfasst werden sollen
            inputMascheAufwendungen.getSparleistungBasisrente().setAnzahlJahreKonstantAmEnde(4);
            inputMascheAufwendungen.getSparleistungBasisrente().setAnzahlMonateLetztesJahr(12);
            VorsorgeaufwendungenScreenNeu screenVorsorgeaufwendungen = new VorsorgeaufwendungenScreenNeu(inputMascheAufwendungen, false, true , this.rente.getVersorgungsweg().getVersorgungVI().getAnsparphase());
            screenVorsorgeaufwendungen.Titel = VorsorgeaufwendungenTexte.varTitelBasisrente();
            this.Cursor = Cursors.Default;
            // The cursor is reset before the modal dialog opens; nothing from the dialog is
            // written to rente and no refresh follows its closing.
            screenVorsorgeaufwendungen.ShowDialog(this);
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            // Validated can also fire while the field is read-only; only when the net amount is
            // the input is it written back.
            if (updating || neNettobeitrag.ReadOnly)
            {
                return;
            }

            // The monthly input is stored as a yearly figure; e.g. 100 becomes 1200.
            decimal jahresNettobeitrag = neNettobeitrag.Value * 12;
            rente.setNettobeitragVI(jahresNettobeitrag);
            fillGUI();
        }

        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            decimal beitragsdynamik = BeitragsdynamikStateHandler.getSelectedValue(cbBeitragsdynamik);
            rente.setBeitragsDynamik(beitragsdynamik);
            fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The items are the ints added in fillGUI, so the cast matches them.
            int beitragsZahlungsdauer = (int)cbBeitragsZahlungsdauer.Value;
            rente.setBeitragsZahlungsdauerVI(beitragsZahlungsdauer);
            fillGUI();
        }
		/// <summary>
		/// Only the JA button is wired: choosing NEIN unchecks JA in the same panel, which raises
		/// this handler with false, so both directions reach the setter.
		/// </summary>
		private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
		{
			if (updating)
			{
				return;
			}

			bool istBeitragszahlungsdauerKuerzenVI = rdbBeitragsZahlungsdauerKuerzenJA.Checked;
			rente.setBeitragsZahlungsdauerKuerzenVI(istBeitragszahlungsdauerKuerzenVI);
			fillGUI();
		}

        private void rdbFENTATIAFondsJa_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }
            // Like the duration pair, choosing nein unchecks ja and reaches this handler with
            // false; the refresh then enables or locks the share field.
            rente.setFENTATIAFondsVorhanden(rdbFENTATIAFondsJa.Checked);
            fillGUI();
        }
            
        private void neFENTATIAAnteil_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }
             
            // After the refresh, a share of 1 or more hides the free-fund row through the
            // visibility rule in fillGUI.
            rente.setAnteilFENTATIAFonds((decimal)neFENTATIAAnteil.Value);
            fillGUI();
        }

		private void btnHoechstbeitrag_Click(object sender, EventArgs e)
		{
            // Shows an info dialog built from the current object; nothing is written back and no
            // refresh follows.
            InfoBasisrenteHoechstBeitrag screenControl = new InfoBasisrenteHoechstBeitrag(rente, "InfoKuerzungsbetrag", true);
            screenControl.ShowDialog(this);
		}

        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e)
        {
            // Opens the info box for the contribution payment duration under the given text key
            // and titles.
            this.openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }


        /// <summary>
        /// When fillGUI sets the fund value during a refresh, the handler returns at the updating
        /// check and writes nothing back.
        /// </summary>
        private void ddlFreierFond_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // The selected fund key is stored in its string form, then the screen is redrawn.
            rente.setFendeDor(ddlFreierFond.Value.ToString());
            fillGUI();
        }

        #endregion

    }
}
