/*
 * Shows and edits the reinvestment and pension settings of one person in the current scenario.
 * setData looks up that person's data for a VIPA through the scenario, keeps it and the VIPA, and
 * calls fillGUI. fillGUI copies the stored values into the controls and decides which controls are
 * enabled, read-only or tab stops. Most handlers write one input back to the person data or its
 * getVersorgungswegPRIDEREN() object, then call fillGUI so that values the model derives are shown
 * again. setData must run before any of those handlers fire, because they dereference
 * personenDatenTORRAREL.
 */
using Common_Base.Application;
using DrateMex.ApplicationFrames.Produktinformationen;
using Common_Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI;
using BriroBex.Common;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using System;
namespace DrateMex.TORRAREL.CustomControls {
    public partial class ctrlBerechnung : UIBasisControl {
        /// <summary>
        /// True while code sets controls itself; only sbProzent_ValueChanged and
        /// cbFondsauswahl_SelectedIndexChanged check it and then return without writing to the
        /// model.
        /// </summary>
        private bool updating;
        private PersonenDatenTORRAREL personenDatenTORRAREL;
        private VIPA vipa;

        public ctrlBerechnung() {
            InitializeComponent();
            // Without an application context, only the designer layout is built: no key handler
            // and no fund list.
            if (AppContextProvider.getApplicationContext() != null) {
                registerKeyEventHandler(this);
                updating = true;
                // Value yields the Key member of each pair, which
                // cbFondsauswahl_SelectedIndexChanged casts to GIRFunds.
                cbFondsauswahl.ValueMember = "Key";
                cbFondsauswahl.DisplayMember = "Value";
                cbFondsauswahl.DataSource = (EnumTextPairProvider.getAvailableEnumsWithText(typeof(GIRFunds)));

                updating = false;
            }
        }

        public void setData(VIPA vipa1) {
            // The person data is fetched before fillGUI, which reads it on its first line.
            this.personenDatenTORRAREL = ((TORRARELSzenario)Kunde.getSzenario()).getPersonendatenTORRAREL(vipa1);
            this.vipa = vipa1;
            this.fillGUI();
        }

        public override void fillGUI() {
            // The two ranges overlap: at age 65 both choices are enabled, at 55 only the deferred
            // one, and at 72 only the immediate one.
            this.rdbSofortRente.Enabled = this.personenDatenTORRAREL.getAlter() >= 60;
            this.rdbAufgeschoben.Enabled = this.personenDatenTORRAREL.getAlter() <= 70;

            groupBox1.Enabled = true;

            personenDatenTORRAREL.setDirty(true);

            this.naAuszahlungssumme.Value = personenDatenTORRAREL.getAuszahlungssumme();

            // When a button's state really changes here, its CheckedChanged handler writes the
            // same value back and calls fillGUI again before this call goes on.
            this.rdbProzent.Checked = personenDatenTORRAREL.isBerechnungInProzent();
            this.rdbEuro.Checked = !personenDatenTORRAREL.isBerechnungInProzent();

            // In percent mode the amount is read-only and derived. In euro mode the amount is
            // editable, while the percent field is read-only and the scroll bar is disabled.
            this.neAnlagebetrag.ReadOnly = this.rdbProzent.Checked;
            this.neAnlagebetrag.TabStop = !this.neAnlagebetrag.ReadOnly;

            this.sbProzent.Enabled = this.rdbProzent.Checked;
            this.neProzent.ReadOnly = !this.rdbProzent.Checked;
            this.neProzent.TabStop = !this.neProzent.ReadOnly;

            this.neProzent.Value = personenDatenTORRAREL.getProzentAuszahlungssumme();
            // The scroll bar holds the share as an integer between 0 and 100; a stored share of
            // 0.75 becomes 75 here. The updating flag keeps sbProzent_ValueChanged from storing
            // that whole percent over a finer share such as 0.755.
            updating = true;
            this.sbProzent.Value = (int)(personenDatenTORRAREL.getProzentAuszahlungssumme() * 100);
            updating = false;


            this.neAnlagebetrag.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getAnlagebetrag();

            this.rdbSofortRente.Checked = personenDatenTORRAREL.getVersorgungswegPRIDEREN().isSofortBeginnendeRente();
            this.rdbAufgeschoben.Checked = !personenDatenTORRAREL.getVersorgungswegPRIDEREN().isSofortBeginnendeRente();

            this.deVersicherungsbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getVersicherungsbeginn().getDateTime();
            this.neAnlagebetragAndereQuellen.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getAnlagebetragAusAnderenQuellen();
            this.naSummeAnlagebetrag.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getSummeAnlagebetrag();

            // An immediate pension has one possible age, the exact age at insurance start. Payment
            // starts one month after insurance start, so a start on 1 March gives a payment start
            // of 1 April. The pension start date equals the insurance start.
            if (personenDatenTORRAREL.getVersorgungswegPRIDEREN().isSofortBeginnendeRente()) {
                int aktuellesAlter = Kunde.getPerson(vipa).getAlterExakt(personenDatenTORRAREL.getVersorgungswegPRIDEREN().getVersicherungsbeginn());
                cbRentenbeginn.Enabled = false;
                cbRentenbeginn.Items.Clear();
                cbRentenbeginn.Items.Add(aktuellesAlter);
                // Selecting the entry raises ValueChanged, but cbRentenbeginn_SelectedIndexChanged
                // ignores it for an immediate pension.
                cbRentenbeginn.SelectedIndex = 0;
                deRentenzahlungsbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getVersicherungsbeginn().addMonths(1).getDateTime();
                deRentenzahlungsbeginn.ReadOnly = true;
                daRentenbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getVersicherungsbeginn().getDateTime();
                rdbDatum.Enabled = false;
                rdbAlter.Enabled = false;
            } else {
                cbRentenbeginn.Items.Clear();

                // In date mode the combo only shows the stored age, and the payment date field
                // becomes editable instead.
                if (personenDatenTORRAREL.getVersorgungswegPRIDEREN().isVorgabeRentenzahlungsbeginnDatum()) {
                    cbRentenbeginn.Enabled = false;
                    cbRentenbeginn.Items.Add(personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenbeginnAlter());
                    cbRentenbeginn.SelectedIndex = 0;
                    deRentenzahlungsbeginn.ReadOnly = false;
                    deRentenzahlungsbeginn.TabStop = true;
                } else {
                    cbRentenbeginn.Enabled = true;
                    int minRentenbeginn = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMindestrentenbeginn();
                    int maxRentenbeginn = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMaxrentenbeginn();
                    // Every whole age from the minimum to the maximum inclusive is listed; a
                    // minimum of 62 and a maximum of 67 give six entries.
                    for (int i = minRentenbeginn; i <= maxRentenbeginn; i++)
                        cbRentenbeginn.Items.Add(i);

                    // A stored age outside the list falls back to the first entry, the minimum.
                    // Its ValueChanged then stores that age through
                    // cbRentenbeginn_SelectedIndexChanged.
                    if (personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenbeginnAlter() > maxRentenbeginn ||
                        personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenbeginnAlter() < minRentenbeginn) {
                        cbRentenbeginn.SelectedIndex = 0;
                    } else {
                        cbRentenbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenbeginnAlter();
                    }

                    deRentenzahlungsbeginn.ReadOnly = true;
                    deRentenzahlungsbeginn.TabStop = false;
                }

                // In both deferred modes the two date fields show the payment start date as the
                // model computes it.
                daRentenbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenzahlungsbeginnDatum().getDateTime();
                deRentenzahlungsbeginn.Value = personenDatenTORRAREL.getVersorgungswegPRIDEREN().getRentenzahlungsbeginnDatum().getDateTime();
                this.rdbDatum.Enabled = true;
                this.rdbAlter.Enabled = true;
            }
            this.rdbDatum.Checked = personenDatenTORRAREL.getVersorgungswegPRIDEREN().isVorgabeRentenzahlungsbeginnDatum();
            this.rdbAlter.Checked = !personenDatenTORRAREL.getVersorgungswegPRIDEREN().isVorgabeRentenzahlungsbeginnDatum();
            // Unlike the constructor, this assignment is not guarded by updating, so a changed
            // fund runs the handler, which stores it and fills again.
            cbFondsauswahl.Value = (personenDatenTORRAREL.getVersorgungswegPRIDEREN().getFondauswahl());
            // A non-empty error text is shown in red; an empty one hides the label.
            if (personenDatenTORRAREL.getVorgabenErrorGIR().Length > 0) {
                lblFehler.Text = personenDatenTORRAREL.getVorgabenErrorGIR();
                lblFehler.Visible = true;
            } else
                lblFehler.Visible = false;
        }

        /// <summary>
        /// Stores the chosen age as the deferred payment start. This handler does not refill the
        /// controls.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e) {
            if (!personenDatenTORRAREL.getVersorgungswegPRIDEREN().isSofortBeginnendeRente()) {
                personenDatenTORRAREL.getVersorgungswegPRIDEREN().setRentenzahlungsbeginn((int)cbRentenbeginn.Value);
            }
        }

        /// <summary>
        /// A date is accepted only if it is not before the scenario's earliest start, derived from
        /// this person's latest contract expiry, and not more than 12 months after the calculation
        /// date. A rejected date shows a message and is not stored. fillGUI always runs, so a
        /// rejected entry is replaced by the stored date.
        /// </summary>
        private void deVersicherungsbeginn_Validated(object sender, EventArgs e) {
            DateTimeJN selDate = DateTimeJN.tryParse(deVersicherungsbeginn.Text);
            bool ok = true;
            TORRARELSzenario szenario = (TORRARELSzenario)Kunde.getSzenario();
            if (selDate.compareDate(szenario.getMinVersicherungsbeginn(szenario.getSpaetestesVertragsablaufdatum(vipa))) < 0) {
                ok = false;
            }
            if (selDate.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(12)) > 0) {
                ok = false;
            }
            if (!ok) {
                new CustomMessageBox("Bitte geben Sie einen gültigen Versicherungsbeginn ein!").ShowDialog();
            } else {
                personenDatenTORRAREL.getVersorgungswegPRIDEREN().setBeginnVersicherung(selDate);
            }
            this.fillGUI();
        }

        private void neAnlagebetrag_Validated(object sender, EventArgs e) {
            decimal newValue = this.neAnlagebetrag.Value;
            // The amount is capped at the payout sum: with a payout of 50,000, an entry of 60,000
            // is stored as 50,000 and a message is shown.
            if (newValue > personenDatenTORRAREL.getAuszahlungssumme()) {
                newValue = personenDatenTORRAREL.getAuszahlungssumme();
                new CustomMessageBox("Der Anlagebetrag darf die Auszahlungssumme nicht überschreiten!").ShowDialog();
            }
            personenDatenTORRAREL.setAnlagebetrag(newValue);
            this.fillGUI();
        }

        /// <summary>
        /// Both buttons share panel1, so switching either one changes this button and raises this
        /// handler; rdbAufgeschoben needs no handler of its own.
        /// </summary>
        private void rdbSofortRente_CheckedChanged(object sender, EventArgs e) {
            personenDatenTORRAREL.getVersorgungswegPRIDEREN().setSofortBeginnendeRente(this.rdbSofortRente.Checked);
            fillGUI();
        }

        /// <summary>
        /// Same pairing as above: rdbEuro has no handler because choosing it unchecks rdbProzent.
        /// </summary>
        private void rdbProzent_CheckedChanged(object sender, EventArgs e) {
            personenDatenTORRAREL.setBerechnungInProzent(this.rdbProzent.Checked);
            this.fillGUI();
        }

        private void neProzent_Validated(object sender, EventArgs e) {
            // No fillGUI here, so the scroll bar keeps its old position until the next fill.
            personenDatenTORRAREL.setProzentAuszahlungssumme((decimal)this.neProzent.Value);
        }

        private void infoGIR_Click(object sender, EventArgs e) {
            new ProduktinformationGIR().ShowDialog();
        }

        private void sbProzent_ValueChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            // Decimal division turns a whole percent into a share, so 75 is stored as 0.75. The
            // percent field is not refreshed here.
            personenDatenTORRAREL.setProzentAuszahlungssumme(sbProzent.Value / 100m);
        }

        private void btnInfoAuszahlungssumme_Click(object sender, EventArgs e) {
            openInfoBox("InfoTORRARELBerechnungAuszahlungssumme",
                "Auszahlungssumme", "Auszahlungssumme");
        }

        /// <summary>
        /// Setting DataSource in the constructor raises ValueChanged before personenDatenTORRAREL
        /// exists; the updating flag set there makes this handler return early.
        /// </summary>
        private void cbFondsauswahl_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            personenDatenTORRAREL.getVersorgungswegPRIDEREN().setFondauswahl((GIRFunds)this.cbFondsauswahl.Value);
            this.fillGUI();
        }

        private void neAnlagebetragAndereQuellen_Validated(object sender, EventArgs e) {
            // No fillGUI follows, so naSummeAnlagebetrag keeps the old total until a later fill.
            personenDatenTORRAREL.getVersorgungswegPRIDEREN().setAnlagebetragAusAnderenQuellen(this.neAnlagebetragAndereQuellen.Value);
        }

        private void infoAnlagebetragAndereQuellen_Click(object sender, EventArgs e) {
            openInfoBox("TORRARELBerechnungAnlagebetragAndereQuellen",
                "Anlagebetrag andere Quellen", "Anlagebtrag andere Quellen");
        }

        private void infoAnlagebetragSumme_Click(object sender, EventArgs e) {
            openInfoBox("TORRARELBerechnungAnlagebetragGesamt",
                "Summe Anlagebetrag", "Summe Anlagebetrag");
        }

        private void rdbAlter_CheckedChanged(object sender, EventArgs e) {
            // Stores the inverse of this button. Choosing Datum unchecks Alter, raises this
            // handler, and stores true.
            personenDatenTORRAREL.getVersorgungswegPRIDEREN().setVorgabeRentenzahlungsbeginnDatum(this.rdbDatum.Checked);
            this.fillGUI();
        }

        private void deRentenzahlungsbeginn_Validated(object sender, EventArgs e) {
            // In age mode and for an immediate pension the date is derived, so leaving the
            // read-only field writes nothing back.
            if (deRentenzahlungsbeginn.ReadOnly) {
                return;
            }
            DateTimeJN selDate = DateTimeJN.tryParse(deRentenzahlungsbeginn.Text);
            // Both bounds are inclusive. A date outside them shows the allowed range and is not
            // stored; the fillGUI call below then puts the stored date back.
            if (selDate.compareDate(personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMindestrentenzahlungsbeginn()) < 0 ||
                selDate.compareDate(personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMaxrentenzahlungsbeginn()) > 0) {
                new CustomMessageBox("Gewünschtes Datum nicht möglich. Bitte wählen Sie ein Datum zwischen dem " +
                    personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMindestrentenzahlungsbeginn().toShortDateString() +
                    " und dem " + personenDatenTORRAREL.getVersorgungswegPRIDEREN().getMaxrentenzahlungsbeginn().toShortDateString()).ShowDialog();
            } else {
                personenDatenTORRAREL.getVersorgungswegPRIDEREN().setRentenzahlungsbeginn(selDate);
            }
            fillGUI();
        }
    }
}
