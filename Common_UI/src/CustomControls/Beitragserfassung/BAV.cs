/*
 * Shows and edits one person's employer pension contribution against a VersorgungswegRente model
 * in a WinForms panel. setData stores the model, the person and the starting values, chooses
 * monthly or yearly display units, and then calls fillGUI. fillGUI copies model values into the
 * editors while the updating flag is set. The edit handlers convert entered amounts back to model
 * units and clamp them where a limit applies. When an entry differs from its starting value they
 * clear preset values through resetVorgabeWerte. They then write to the model and call fillGUI
 * again, so derived amounts such as savings and net contribution are redisplayed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ButtonControls;
using Infragistics.Win.Misc;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_Base_Calc.Types.Enums;
using Common_Base.Enums;
using Common_Base.Application;
using EvraRia.Collection;
using Common_Core.Model.SzenarioDaten;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Base.Config;

namespace Common_UI.CustomControls.Beitragserfassung
{
    /// <summary>
    /// Input panel for one person's employer pension contribution. The model keeps amounts per
    /// year, and the panel shows them per month or per year depending on the flag passed to
    /// setData.
    /// </summary>
    public class BAV : UIBasisControl
    {
        /// <summary>
        /// Starting contribution growth from setData. Nothing in this class updates it after edits,
        /// so neBeitragsDynamik_Validated always compares against the value passed in, not the last
        /// entry.
        /// </summary>
        private decimal beitragsDynamik;
        /// <summary>
        /// Starting payment duration from setData, compared in
        /// cbBeitragsZahlungsdauer_SelectedIndexChanged to decide whether preset values are
        /// cleared.
        /// </summary>
        private int beitragsZahlungsdauer;
        private bool monatswerte;
        /// <summary>
        /// Starting net contribution from setData. neNettobeitrag_Validated compares twelve times
        /// this value with the converted entry.
        /// </summary>
        private decimal nettobeitrag;
        /// <summary>
        /// Together with oldRenteAnpassen this gates resetVorgabeWerte: if both are false, edits
        /// never clear preset values.
        /// </summary>
        private bool oldKapitalAnpassen;
        private bool oldRenteAnpassen;
        /// <summary>
        /// Recomputed on every fillGUI from the insurance start, the pension start year and the
        /// configured accumulation setting. It supplies the number of accumulation years for the
        /// duration list.
        /// </summary>
        private IOutputZeitdaten outputZeitdaten;
        private VersorgungswegRente rente;
        /// <summary>
        /// Starting gross contribution in yearly units, compared with the display entry multiplied
        /// by monatswerteFaktor.
        /// </summary>
        private decimal sparleistung;
        private bool updating;
        /// <summary>
        /// Selects which person every rente call reads or writes, for example the insured person or
        /// the partner.
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// Display divisor and its inverse. They start in yearly mode (divide by 1), and setData
        /// switches them to monthly mode (divide by 12).
        /// </summary>
        private int monatswerteFaktor = 1;
        private int monatswerteFaktorInvert = 12;

        /// <summary>
        /// The Beitragsvorgabe choices are only loaded when an application context exists, so the
        /// control can still be built without one, for example in the designer.
        /// </summary>
        public BAV()
        {
            this.InitializeComponent();

            if (AppContextProvider.getApplicationContext() != null)
            {
                foreach (KeyValuePairJN<System.Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Beitragsvorgabe)))
                {
                    // The combo binds to this source with Key as its value member, so
                    // cbBeitragsvorgabe.Value is the enum and the text is what the user sees.
                    this.bindingBeitragsvorgabe.Add(pair);
                }
            }
        }

        /// <summary>
        /// Hidden from designer serialization. resetVorgabeWerte sets it to true, and nothing in
        /// this class sets it back to false, so it reports whether any reset happened since
        /// construction.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool VorgabeWerteReset { get; private set; }
        #region Event-Handler

        /// <summary>
        /// Stores the person, the model and the starting values used for change detection, sets the
        /// labels for monthly or yearly mode, and then fills the panel. Call this before the
        /// control is shown, because fillGUI and OnLoad read rente.
        /// </summary>
        public void setData(VIPA vipa1, VersorgungswegRente rente1, decimal nettobeitrag1, bool monatswerte1, decimal sparleistung1, decimal beitragsDynamik1, bool oldKapitalAnpassen1, bool oldRenteAnpassen1, int beitragsZahlungsdauer1)
        {
            this.vipa = vipa1;
            this.rente = rente1;
            this.nettobeitrag = nettobeitrag1;
            this.monatswerte = monatswerte1;

            // These starting values are kept only for change detection. The handlers compare each
            // new entry with them to decide whether resetVorgabeWerte runs.
            this.sparleistung = sparleistung1;
            this.beitragsDynamik = beitragsDynamik1;
            this.oldKapitalAnpassen = oldKapitalAnpassen1;
            this.oldRenteAnpassen = oldRenteAnpassen1;
            this.beitragsZahlungsdauer = beitragsZahlungsdauer1;

            // Monthly mode: yearly model amounts are divided by 12 for display, so a yearly 2400
            // is shown as 200.
            if (monatswerte)
            {
                monatswerteFaktor = 12;
                monatswerteFaktorInvert = 1;
                lblBeitragProMonat.Text = "Bruttobeitrag pro Monat";
                lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
                lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
                lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
                lblSVErsparnis.Text = "abzgl. Sozialversicherungsersparnis pro Monat";
                label2.Text = "abzgl. Arbeitgeberzuschuss pro Monat";
                label3.Text = "= Entgeltumwandlung pro Monat";
            }
            else
            {
                lblBeitragProMonat.Text = "Bruttobeitrag pro Jahr";
                lblMaximalbeitrag.Text = "Höchstbeitrag pro Jahr";
                lblNettobeitrag.Text = "= Nettobeitrag pro Jahr";
                lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Jahr";
                lblSVErsparnis.Text = "abzgl. Sozialversicherungsersparnis pro Jahr";
                label2.Text = "abzgl. Arbeitgeberzuschuss pro Jahr";
                label3.Text = "= Entgeltumwandlung pro Jahr";
            }

            // Runs last so that the factors and labels chosen above are already in place when the
            // amounts are scaled for display.
            this.fillGUI();
        }

        /// <summary>
        /// Only one of each button pair is shown. The visible one is moved to the place of the
        /// hidden one so no gap is left.
        /// </summary>
        private void buttonvisibility()
        {
            // The current program's identifier decides which of the two employer subsidy buttons
            // is shown. Only the identifier that matches gets the detail button; every other
            // program gets the calculator.
            if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVCheck"))
            {
                this.btnArbeitgeberzuschuss.Visible = true;
                this.btnRechnerArbeitgeberfoerderung.Visible = false;
            }
            else
            {
                this.btnArbeitgeberzuschuss.Visible = false;
                // The calculator moves from x 234 to x 262, the slot of the hidden detail button.
                this.btnRechnerArbeitgeberfoerderung.Location = this.btnArbeitgeberzuschuss.Location;
                this.btnRechnerArbeitgeberfoerderung.Visible = true;
            }


            // A separate identifier check decides between the red info button and the green detail
            // button for the maximum contribution. In the matching case the info button takes the
            // detail button's place at x 262.
            if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("FenleBex"))
            {
                this.infoHoechstbeitrag.Visible = true;
                this.btnHoechstbeitrag.Visible = false;
                this.infoHoechstbeitrag.Location = this.btnHoechstbeitrag.Location;
            }
            else
            {
                this.infoHoechstbeitrag.Visible = false;
                this.btnHoechstbeitrag.Visible = true;
            }
        }

        /// <summary>
        /// Pushes model values into the controls. Setting the values raises the controls' change
        /// events. The updating flag makes re-entry return at once and makes the guarded handlers
        /// ignore these events, which keeps them from writing back into the model.
        /// </summary>
        public override void fillGUI()
        {
            if (updating) return;

            updating = true;

            this.buttonvisibility();

            this.neBeitragsDynamik.Value = rente.getBeitragsDynamik(vipa);

            // Both buttons are set explicitly. Setting "ja" raises its CheckedChanged event, which
            // returns at once because updating is true.
            this.rbBeitragDauerKuerzerJa.Checked = rente.isBeitragsZahlungsdauerKuerzen(vipa);
            this.rbBeitragDauerKuerzerNein.Checked = !rente.isBeitragsZahlungsdauerKuerzen(vipa);

            // The list is rebuilt on every refresh so entries do not pile up when the accumulation
            // phase length changes.
            cbBeitragsZahlungsdauer.Items.Clear();

            // The accumulation phase is computed in yearly payment mode. For example, if the
            // service reports 25 accumulation years, the list below holds 1 to 25.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginn(vipa), rente.getRentenbeginnJahr(vipa), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            outputZeitdaten = zeitdatenService.getOutputZeitdaten();

            if (rente.isBeitragsZahlungsdauerKuerzen(vipa))
            {
                this.cbBeitragsZahlungsdauer.Enabled = true;

                // Allowed durations run from 1 to the number of accumulation years. With 0 years
                // the list stays empty.
                for (int i = 1; i <= outputZeitdaten.getAnzahlJahreAnsparphase(); i++)
                {
                    this.cbBeitragsZahlungsdauer.Items.Add(i);
                }
                // Setting Value raises ValueChanged, which the guarded handler ignores during this
                // refresh.
                this.cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauer(vipa);
            }
            else
            {
                // When shortening is off, the list stays empty after the Clear above and the combo
                // is disabled.
                this.cbBeitragsZahlungsdauer.Enabled = false;
            }

            // Any person other than VIPA.Versicherter is labelled as the partner.
            if (vipa == VIPA.Versicherter)
            {
                this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Interessent";
            }
            else
            {
                this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Partner";
            }



            // This raises ValueChanged. Unlike the other handlers,
            // cbBeitragsvorgabe_SelectedIndexChanged writes the value back to the model.
            this.cbBeitragsvorgabe.Value = this.rente.getBeitragsvorgabe(vipa);

            // Only the three listed pension types show the maximum contribution row and the
            // employer subsidy info button; every other type hides both. OnLoad shrinks the height
            // separately for the two Wohnriester types.
            switch (rente.getRententyp())
            {
                case Rententyp.RBAV:
                case Rententyp.ERBAV:
                case Rententyp.RBAVohneGarantien:

                    {
                        this.pnlMaximalBeitrag.Visible = true;
                        this.btnInfoAGZuschuss.Visible = true;
                        break;
                    }
                default:
                    {
                        this.pnlMaximalBeitrag.Visible = false;
                        this.btnInfoAGZuschuss.Visible = false;
                        break;
                    }
            }

            // Exactly one of gross or net contribution can be edited, whichever the
            // Beitragsvorgabe selects. The other is read-only and skipped by Tab.
            if (rente.getBeitragsvorgabe(vipa) == Beitragsvorgabe.Sparleistung)
            {
                this.neSparleistung.TabStop = true;
                this.neNettobeitrag.TabStop = false;
                this.neSparleistung.ReadOnly = false;
                this.neNettobeitrag.ReadOnly = true;
            }
            else
            {
                this.neSparleistung.TabStop = false;
                this.neNettobeitrag.TabStop = true;
                this.neSparleistung.ReadOnly = true;
                this.neNettobeitrag.ReadOnly = false;
            }

            // Amounts are divided by the display factor. In monthly mode a yearly maximum of 3000
            // is shown as 250.
            this.neMaximalBeitrag.Value = rente.getMaximaleSparleistung(vipa) / monatswerteFaktor;
            this.neSparleistung.Value = rente.getSparleistungAktuellesJahr(vipa) / monatswerteFaktor;
            this.neSozialversicherungsErsparnis.Value = rente.getSozialVersicherungsersparnis(vipa) / monatswerteFaktor;
            this.neSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphase(vipa) / monatswerteFaktor;
            // The net contribution is multiplied by the inverse factor rather than divided. A
            // stored 150 is shown as 150 in monthly mode and as 1800 in yearly mode.
            this.neNettobeitrag.Value = rente.getNettobeitrag(vipa) * monatswerteFaktorInvert;
            this.neArbeitgeberzuschuss.Value = rente.getArbeitgeberFoerderung(vipa) / monatswerteFaktor;
            this.neEntgeltumwandlung.Value = rente.getEntgeltumwandlung(vipa) / monatswerteFaktor;

            this.updating = false;
        }

        /// <summary>
        /// Opens a modal info dialog on the model and person. No refresh follows, unlike the
        /// calculator button.
        /// </summary>
        private void btnHoechstbeitrag_Click(object sender, EventArgs e)
        {
            InfoBAVHoechstBeitrag bavHoechstBeitrag = new InfoBAVHoechstBeitrag(rente, vipa);
            bavHoechstBeitrag.ShowDialog(this);
        }

        private void btnRechnerArbeitgeberfoerderung_Click(object sender, EventArgs e)
        {
            // The dialog receives the model, and the panel is refilled once it closes, so values
            // the dialog leaves in the model become visible.
            ErfassungArbeitgeberzuschuss arbeitgeberzuschuss = new ErfassungArbeitgeberzuschuss(rente, vipa);
            arbeitgeberzuschuss.ShowDialog(this);
            this.fillGUI();
        }

        private void btnArbeitgeberzuschuss_Click(object sender, EventArgs e)
        {
            InfoBAVArbeitgeberzuschuss arbeitgeberzuschuss = new InfoBAVArbeitgeberzuschuss(rente, vipa);
            arbeitgeberzuschuss.ShowDialog(this);
        }

        /// <summary>
        /// This handler has no updating guard, so values set during fillGUI are written back to the
        /// model. The nested fillGUI call then returns at once.
        /// </summary>
        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            rente.setBeitragsvorgabe(vipa, (Beitragsvorgabe)this.cbBeitragsvorgabe.Value);
            fillGUI();
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            // Passes a text key, a title and a caption to the base class's openInfoBox.
            this.openInfoBox("InfoErmittlungHoechstbeitrags", "Ermittlung des Höchstbeitrags", "Info Höchstbeitrag");
        }

        /// <summary>
        /// Any change against the starting value clears the preset values before the new amount is
        /// stored.
        /// </summary>
        private void neSparleistung_Validated(object sender, EventArgs e)
        {
            // This handler has no updating guard or read-only check, because the gross field is
            // the one the user edits directly.
            decimal neuesparleistung = this.neSparleistung.Value;

            // Example in monthly mode with a starting 2400: an entry of 200 gives 2400 and nothing
            // is reset, while 250 gives 3000 and the presets are cleared.
            if (sparleistung != neuesparleistung * monatswerteFaktor)
            {
                resetVorgabeWerte();
            }

            // The value is passed in display units. ValidateMaximalbeitrag does the scaling, and
            // it caps the amount when a maximum applies.
            ValidateMaximalbeitrag(neuesparleistung);

            // Refilling shows the capped maximum if the entry was too high, along with the savings
            // and net amounts for the new gross value.
            fillGUI();
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            // Validated can still fire while the field is read-only. Returning here avoids
            // overwriting the net contribution when the gross contribution drives it.
            if (neNettobeitrag.ReadOnly) return;

            // Converts the entered value to model units with the display factor. In monthly mode
            // an entry of 100 becomes 1200. The starting value is the model's monthly net, so it
            // is compared as twelve times that.
            decimal neuNettobeitrag = this.neNettobeitrag.Value * monatswerteFaktor;

            if (nettobeitrag * 12 != neuNettobeitrag)
            {
                resetVorgabeWerte();
                rente.setBeitragDurchUserGeaendert(true);
            }

            rente.setNettobeitrag(vipa, neuNettobeitrag);

            // The gross contribution that results from the new net value is checked against the
            // maximum in display units.
            ValidateMaximalbeitrag(rente.getSparleistungAktuellesJahr(vipa) / monatswerteFaktor);

            fillGUI();
        }

        /// <summary>
        /// Takes the gross contribution in display units. If a maximum applies and is exceeded, the
        /// user is told and the model is set to the yearly maximum. Otherwise the value is scaled
        /// back to yearly units, so 200 per month is stored as 2400.
        /// </summary>
        private void ValidateMaximalbeitrag(decimal sparleistung)
        {
            // The parameter hides the field of the same name, so here sparleistung is the
            // display-unit argument. Example in monthly mode with a yearly maximum of 3000: the
            // limit is 250, so an entry of 300 triggers the message.
            if (rente.isHatMaximaleSparleistung() && sparleistung > rente.getMaximaleSparleistung(vipa) / monatswerteFaktor)
            {
                // The message shows the limit in display units, formatted as currency with two
                // decimals, while the model receives the yearly maximum.
                CustomMessageBox msgBox = new CustomMessageBox(string.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von {0:C2}.", rente.getMaximaleSparleistung(vipa) / monatswerteFaktor), "Hinweis");
                msgBox.ShowDialog();
                this.rente.setSparleistungAktuellesJahr(vipa, this.rente.getMaximaleSparleistung(vipa));
            }
            else
            {
                this.rente.setSparleistungAktuellesJahr(vipa, sparleistung * monatswerteFaktor);
            }
        }

        /// <summary>
        /// Limits contribution growth to the range 0 to 0.2. Negative input becomes 0 without a
        /// message. Input such as 0.25 is cut to 0.2 and a message is shown.
        /// </summary>
        private void neBeitragsDynamik_Validated(object sender, EventArgs e)
        {
            // Setting Value in fillGUI must not reach the model, so the handler returns while a
            // refresh is running.
            if (updating) return;

            decimal neuBeitragsDynamik = (decimal)this.neBeitragsDynamik.Value;

            // A differing entry clears presets even when it is then clamped, for example a
            // starting 0.03 and an entry of 0.25.
            if (beitragsDynamik != neuBeitragsDynamik)
            {
                resetVorgabeWerte();
            }

            if (neuBeitragsDynamik < 0)
            {
                this.rente.setBeitragsDynamik(vipa, 0);
            }
            else
            {
                if (neuBeitragsDynamik > 0.2M)
                {
                    CustomMessageBox msgBox = new CustomMessageBox("Die Beitragsdynamik darf 20% nicht übersteigen.", "Hinweis");
                    msgBox.ShowDialog();
                    this.rente.setBeitragsDynamik(vipa, 0.2M);
                }
                else
                {
                    this.rente.setBeitragsDynamik(vipa, neuBeitragsDynamik);
                }

            }
            fillGUI();
        }

        /// <summary>
        /// Only the "ja" button has a handler. Because the two radio buttons are in one group,
        /// choosing "nein" clears "ja", so this handler sees both directions.
        /// </summary>
        private void rbBeitragDauerKuerzerJa_CheckedChanged(object sender, EventArgs e)
        {
            // Ignores the CheckedChanged that fillGUI raises by setting the radio buttons.
            if (updating) return;

            // The "ja" state is the new flag. fillGUI then enables or disables the duration list
            // and rebuilds it.
            this.rente.setBeitragsZahlungsdauerKuerzen(vipa, this.rbBeitragDauerKuerzerJa.Checked);
            this.fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            // fillGUI sets Value and rebuilds the items, and this guard keeps those changes from
            // being written back.
            if (updating) return;

            // Only integer values, the ones fillGUI added to the list, are taken. Typed text or an
            // empty field is ignored.
            if (!(cbBeitragsZahlungsdauer.Value is int)) return;

            // Compared with the starting duration from setData. For example, with a starting 20,
            // picking 15 clears the presets and picking 20 again does not.
            if (beitragsZahlungsdauer != (int)cbBeitragsZahlungsdauer.Value)
            {
                resetVorgabeWerte();
            }

            this.rente.setBeitragsZahlungsdauer(vipa, (int)cbBeitragsZahlungsdauer.Value); ;
            this.fillGUI();
        }

        private void infoHoechstbeitrag_Click(object sender, EventArgs e)
        {
            // Opens the same dialog as btnHoechstbeitrag. buttonvisibility shows only one of the
            // two buttons, depending on the program.
            InfoBAVHoechstBeitrag bavHoechstBeitrag = new InfoBAVHoechstBeitrag(rente, vipa);
            bavHoechstBeitrag.ShowDialog(this);
        }
        #endregion

        /// <summary>
        /// Clears the preset capital and pension values, and marks that it did, but only when one
        /// of the adjust flags passed to setData was set. Otherwise the method does nothing.
        /// </summary>
        protected void resetVorgabeWerte()
        {
            if (oldKapitalAnpassen || oldRenteAnpassen)
            {
                VorgabeWerteReset = true;
                // Passes zeros and false flags for this person to the model.
                this.rente.setValuesVorgabeWerte(0, 0, false, false, 0, vipa);
            }
        }

        /// <summary>
        /// For the two Wohnriester pension types the maximum contribution row is removed from the
        /// height, so the group and the control shrink by that row. The Kunde check skips this when
        /// no customer is loaded.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // OnLoad can run without a customer, and in that case the height is left unchanged.
            if (Kunde != null)
            {
                if (rente.getRententyp() == Rententyp.RBAVPlusWohnriester || rente.getRententyp() == Rententyp.ERBAVPlusWohnriester)
                {
                    // With the designer height of 22 for the row, the group goes from 263 to 241
                    // and the control from 490 to 468. The height is reduced on each OnLoad call.
                    this.grpBeitraege.Height = this.grpBeitraege.Height - this.pnlMaximalBeitrag.Height;
                    this.Height -= this.pnlMaximalBeitrag.Height;
                }
            }
        }

        private void btnInfoAGZuschuss_Click(object sender, EventArgs e)
        {
            // Passes a text key and the same title and caption to openInfoBox.
            this.openInfoBox("InfoArbeitgeberzuschussbAV363", "Arbeitgeber-Zuschuss", "Arbeitgeber-Zuschuss");
        }

        #region Designer

        /// <summary>
        /// Owns the binding source and the three flow layout managers, which are created with this
        /// container and disposed in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpBeitraege;
        private Infragistics.Win.Misc.UltraPanel flwpnlBeitraege;
        private Infragistics.Win.Misc.UltraPanel pnlMaximalBeitrag;
        public Common_UI.ButtonControls.DetailButton btnHoechstbeitrag;
        public Infragistics.Win.Misc.UltraLabel lblMaximalbeitrag;
        /// <summary>
        /// Read-only display of the maximum, scaled by fillGUI. It is never written back.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neMaximalBeitrag;
        protected Common_UI.ButtonControls.InfoButton btnInfo;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragsvorgabe;
        /// <summary>
        /// Bound to bindingBeitragsvorgabe with DisplayMember Value and ValueMember Key. Its
        /// ValueChanged event is wired to cbBeitragsvorgabe_SelectedIndexChanged despite that name.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsvorgabe;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragProMonat;
        private Infragistics.Win.Misc.UltraLabel lblBeitragProMonat;
        /// <summary>
        /// Editable by default. fillGUI makes it read-only when the net contribution is the chosen
        /// input.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neSparleistung;
        private Infragistics.Win.Misc.UltraPanel pnlArbeitgeberzuschuss;
        protected Common_UI.ButtonControls.CalcButton btnRechnerArbeitgeberfoerderung;
        private Infragistics.Win.Misc.UltraLabel label2;
        public Common_UI.ButtonControls.DetailButton btnArbeitgeberzuschuss;
        private Common_UI.Components.Input.CurrencyInput neArbeitgeberzuschuss;
        private Infragistics.Win.Misc.UltraPanel pnlEntgeltumwandlung;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.CurrencyInput neEntgeltumwandlung;
        private Infragistics.Win.Misc.UltraPanel pnlSozialversicherungsersparnis;
        private Infragistics.Win.Misc.UltraLabel lblSVErsparnis;
        private Common_UI.Components.Input.CurrencyInput neSozialversicherungsErsparnis;
        private Infragistics.Win.Misc.UltraPanel pnlSteuerersparnis;
        private Infragistics.Win.Misc.UltraLabel lblSteuerersparnis;
        private Common_UI.Components.Input.CurrencyInput neSteuerErsparnis;
        private Infragistics.Win.Misc.UltraPanel pnlNettobeitrag;
        private Infragistics.Win.Misc.UltraLabel lblNettobeitrag;
        /// <summary>
        /// Starts read-only with no tab stop. fillGUI decides the real state from the
        /// Beitragsvorgabe, and its Validated handler still checks ReadOnly.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neNettobeitrag;
        private Infragistics.Win.Misc.UltraGroupBox grpOptionen;
        private Infragistics.Win.Misc.UltraPanel flwpnlOptionen;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragsdynamik;
        private Infragistics.Win.Misc.UltraLabel lblBeitragsdynamik;
        private Infragistics.Win.Misc.UltraPanel pnlBeitragBisJahr;
        public Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        private System.Windows.Forms.RadioButton rbBeitragDauerKuerzerNein;
        /// <summary>
        /// Shares a parent panel with the "nein" button, so checking one clears the other, and only
        /// this button has a CheckedChanged handler.
        /// </summary>
        private System.Windows.Forms.RadioButton rbBeitragDauerKuerzerJa;
        private Infragistics.Win.Misc.UltraPanel pnlProduktvariante;
        /// <summary>
        /// DropDown style lets the user type free text, which is why the handler accepts only int
        /// values.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsZahlungsdauer;
        private Infragistics.Win.Misc.UltraLabel lblBeitragBisJahr;
        private Common_UI.ButtonControls.InfoButton infoHoechstbeitrag;
        /// <summary>
        /// Uses the percent mask nnn.nn% with MaxValue 100 and a PercentageDataFilter. The
        /// Validated handler treats its Value as a fraction and limits it at 0.2.
        /// </summary>
        private Common_UI.Components.Input.PercentageInput neBeitragsDynamik;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        /// <summary>
        /// Typed as a list of KeyValuePairJN entries and filled by the constructor only when an
        /// application context exists.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingBeitragsvorgabe;
        /// <summary>
        /// The three managers stack their panels vertically with a 4 pixel gap and no wrapping: the
        /// two groups, the contribution rows and the option rows.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager3;
        private Common_UI.ButtonControls.InfoButton btnInfoAGZuschuss;

        /// <summary>
        /// Disposing the container also releases the binding source and the layout managers created
        /// with it.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the two group boxes, places each label and editor pair in a 467 pixel wide row
        /// panel, and wires the click, Validated, ValueChanged and CheckedChanged handlers. Texts
        /// set here are placeholders that setData and fillGUI overwrite.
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
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.grpBeitraege = new Infragistics.Win.Misc.UltraGroupBox();
            this.flwpnlBeitraege = new Infragistics.Win.Misc.UltraPanel();
            this.pnlMaximalBeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.infoHoechstbeitrag = new Common_UI.ButtonControls.InfoButton();
            this.btnHoechstbeitrag = new Common_UI.ButtonControls.DetailButton();
            this.lblMaximalbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neMaximalBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.pnlBeitragsvorgabe = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsvorgabe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBeitragsvorgabe = new System.Windows.Forms.BindingSource(this.components);
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBeitragProMonat = new Infragistics.Win.Misc.UltraPanel();
            this.lblBeitragProMonat = new Infragistics.Win.Misc.UltraLabel();
            this.neSparleistung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlArbeitgeberzuschuss = new Infragistics.Win.Misc.UltraPanel();
            this.btnInfoAGZuschuss = new Common_UI.ButtonControls.InfoButton();
            this.btnRechnerArbeitgeberfoerderung = new Common_UI.ButtonControls.CalcButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.btnArbeitgeberzuschuss = new Common_UI.ButtonControls.DetailButton();
            this.neArbeitgeberzuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.pnlEntgeltumwandlung = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neEntgeltumwandlung = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSozialversicherungsersparnis = new Infragistics.Win.Misc.UltraPanel();
            this.lblSVErsparnis = new Infragistics.Win.Misc.UltraLabel();
            this.neSozialversicherungsErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.pnlSteuerersparnis = new Infragistics.Win.Misc.UltraPanel();
            this.lblSteuerersparnis = new Infragistics.Win.Misc.UltraLabel();
            this.neSteuerErsparnis = new Common_UI.Components.Input.CurrencyInput();
            this.pnlNettobeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.lblNettobeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.neNettobeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.grpOptionen = new Infragistics.Win.Misc.UltraGroupBox();
            this.flwpnlOptionen = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBeitragsdynamik = new Infragistics.Win.Misc.UltraPanel();
            this.neBeitragsDynamik = new Common_UI.Components.Input.PercentageInput();
            this.lblBeitragsdynamik = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBeitragBisJahr = new Infragistics.Win.Misc.UltraPanel();
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.rbBeitragDauerKuerzerNein = new System.Windows.Forms.RadioButton();
            this.rbBeitragDauerKuerzerJa = new System.Windows.Forms.RadioButton();
            this.pnlProduktvariante = new Infragistics.Win.Misc.UltraPanel();
            this.cbBeitragsZahlungsdauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblBeitragBisJahr = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitraege)).BeginInit();
            this.grpBeitraege.SuspendLayout();
            this.flwpnlBeitraege.ClientArea.SuspendLayout();
            this.flwpnlBeitraege.SuspendLayout();
            this.pnlMaximalBeitrag.ClientArea.SuspendLayout();
            this.pnlMaximalBeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neMaximalBeitrag)).BeginInit();
            this.pnlBeitragsvorgabe.ClientArea.SuspendLayout();
            this.pnlBeitragsvorgabe.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).BeginInit();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).BeginInit();
            this.pnlArbeitgeberzuschuss.ClientArea.SuspendLayout();
            this.pnlArbeitgeberzuschuss.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberzuschuss)).BeginInit();
            this.pnlEntgeltumwandlung.ClientArea.SuspendLayout();
            this.pnlEntgeltumwandlung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlung)).BeginInit();
            this.pnlSozialversicherungsersparnis.ClientArea.SuspendLayout();
            this.pnlSozialversicherungsersparnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSozialversicherungsErsparnis)).BeginInit();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).BeginInit();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).BeginInit();
            this.grpOptionen.SuspendLayout();
            this.flwpnlOptionen.ClientArea.SuspendLayout();
            this.flwpnlOptionen.SuspendLayout();
            this.pnlBeitragsdynamik.ClientArea.SuspendLayout();
            this.pnlBeitragsdynamik.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsDynamik)).BeginInit();
            this.pnlBeitragBisJahr.ClientArea.SuspendLayout();
            this.pnlBeitragBisJahr.SuspendLayout();
            this.pnlProduktvariante.ClientArea.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBeitraege
            // 
            this.grpBeitraege.Controls.Add(this.flwpnlBeitraege);
            this.grpBeitraege.Location = new System.Drawing.Point(0, 4);
            this.grpBeitraege.Name = "grpBeitraege";
            this.grpBeitraege.Size = new System.Drawing.Size(495, 263);
            this.grpBeitraege.TabIndex = 0;
            this.grpBeitraege.Text = "Beitrag im ersten Sparjahr";
            // 
            // flwpnlBeitraege
            // 
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlMaximalBeitrag);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlBeitragsvorgabe);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlArbeitgeberzuschuss);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlEntgeltumwandlung);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlSozialversicherungsersparnis);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flwpnlBeitraege.Location = new System.Drawing.Point(6, 29);
            this.flwpnlBeitraege.Name = "flwpnlBeitraege";
            this.flwpnlBeitraege.Size = new System.Drawing.Size(482, 228);
            this.flwpnlBeitraege.TabIndex = 0;
            // 
            // pnlMaximalBeitrag
            // 
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.infoHoechstbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnHoechstbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.lblMaximalbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.neMaximalBeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnInfo);
            this.pnlMaximalBeitrag.Location = new System.Drawing.Point(0, 4);
            this.pnlMaximalBeitrag.Name = "pnlMaximalBeitrag";
            this.pnlMaximalBeitrag.Size = new System.Drawing.Size(467, 22);
            this.pnlMaximalBeitrag.TabIndex = 2;
            // 
            // infoHoechstbeitrag
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoHoechstbeitrag.Appearance = appearance1;
            this.infoHoechstbeitrag.BackColorInternal = System.Drawing.Color.Red;
            this.infoHoechstbeitrag.ForeColor = System.Drawing.Color.Red;
            this.infoHoechstbeitrag.Location = new System.Drawing.Point(234, 0);
            this.infoHoechstbeitrag.Name = "infoHoechstbeitrag";
            this.infoHoechstbeitrag.Size = new System.Drawing.Size(22, 22);
            this.infoHoechstbeitrag.TabIndex = 296;
            this.infoHoechstbeitrag.TabStop = false;
            this.infoHoechstbeitrag.Tag = "infoButton";
            this.infoHoechstbeitrag.Text = "infoButton1";
            this.infoHoechstbeitrag.Click += new System.EventHandler(this.infoHoechstbeitrag_Click);
            // 
            // btnHoechstbeitrag
            // 
            appearance2.BackColor = System.Drawing.Color.Green;
            appearance2.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.Appearance = appearance2;
            this.btnHoechstbeitrag.BackColorInternal = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.ForeColor = System.Drawing.Color.Green;
            this.btnHoechstbeitrag.Location = new System.Drawing.Point(262, 0);
            this.btnHoechstbeitrag.Name = "btnHoechstbeitrag";
            this.btnHoechstbeitrag.Size = new System.Drawing.Size(22, 22);
            this.btnHoechstbeitrag.TabIndex = 293;
            this.btnHoechstbeitrag.TabStop = false;
            this.btnHoechstbeitrag.Tag = "detailButton";
            this.btnHoechstbeitrag.Click += new System.EventHandler(this.btnHoechstbeitrag_Click);
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new System.Drawing.Size(253, 22);
            this.lblMaximalbeitrag.TabIndex = 1;
            this.lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
            // 
            // neMaximalBeitrag
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neMaximalBeitrag.Appearance = appearance3;
            this.neMaximalBeitrag.AutoSize = false;
            this.neMaximalBeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neMaximalBeitrag.Location = new System.Drawing.Point(291, 0);
            this.neMaximalBeitrag.Name = "neMaximalBeitrag";
            this.neMaximalBeitrag.PromptChar = ' ';
            this.neMaximalBeitrag.ReadOnly = true;
            this.neMaximalBeitrag.Size = new System.Drawing.Size(170, 22);
            this.neMaximalBeitrag.TabIndex = 0;
            this.neMaximalBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMaximalBeitrag.TabStop = false;
            // 
            // btnInfo
            // 
            appearance4.BackColor = System.Drawing.Color.Red;
            appearance4.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Appearance = appearance4;
            this.btnInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(262, 0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 294;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // pnlBeitragsvorgabe
            // 
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.cbBeitragsvorgabe);
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.label1);
            this.pnlBeitragsvorgabe.Location = new System.Drawing.Point(0, 30);
            this.pnlBeitragsvorgabe.Name = "pnlBeitragsvorgabe";
            this.pnlBeitragsvorgabe.Size = new System.Drawing.Size(467, 23);
            this.pnlBeitragsvorgabe.TabIndex = 3;
            // 
            // cbBeitragsvorgabe
            // 
            this.cbBeitragsvorgabe.DataSource = this.bindingBeitragsvorgabe;
            this.cbBeitragsvorgabe.DisplayMember = "Value";
            this.cbBeitragsvorgabe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBeitragsvorgabe.Location = new System.Drawing.Point(291, 0);
            this.cbBeitragsvorgabe.Name = "cbBeitragsvorgabe";
            this.cbBeitragsvorgabe.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsvorgabe.TabIndex = 0;
            this.cbBeitragsvorgabe.ValueMember = "Key";
            this.cbBeitragsvorgabe.ValueChanged += new System.EventHandler(this.cbBeitragsvorgabe_SelectedIndexChanged);
            // 
            // bindingBeitragsvorgabe
            // 
            this.bindingBeitragsvorgabe.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(281, 22);
            this.label1.TabIndex = 3;
            this.label1.Text = "Beitragsvorgabe";
            // 
            // pnlBeitragProMonat
            // 
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neSparleistung);
            this.pnlBeitragProMonat.Location = new System.Drawing.Point(0, 57);
            this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
            this.pnlBeitragProMonat.Size = new System.Drawing.Size(467, 22);
            this.pnlBeitragProMonat.TabIndex = 4;
            // 
            // lblBeitragProMonat
            // 
            this.lblBeitragProMonat.Location = new System.Drawing.Point(3, 0);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new System.Drawing.Size(281, 22);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "Bruttobeitrag pro Monat";
            // 
            // neSparleistung
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparleistung.Appearance = appearance5;
            this.neSparleistung.AutoSize = false;
            this.neSparleistung.Location = new System.Drawing.Point(291, 0);
            this.neSparleistung.Name = "neSparleistung";
            this.neSparleistung.PromptChar = ' ';
            this.neSparleistung.Size = new System.Drawing.Size(170, 22);
            this.neSparleistung.TabIndex = 1;
            this.neSparleistung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSparleistung.Validated += new System.EventHandler(this.neSparleistung_Validated);
            // 
            // pnlArbeitgeberzuschuss
            // 
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnInfoAGZuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnRechnerArbeitgeberfoerderung);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.label2);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.neArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.Location = new System.Drawing.Point(0, 83);
            this.pnlArbeitgeberzuschuss.Name = "pnlArbeitgeberzuschuss";
            this.pnlArbeitgeberzuschuss.Size = new System.Drawing.Size(467, 22);
            this.pnlArbeitgeberzuschuss.TabIndex = 5;
            // 
            // btnInfoAGZuschuss
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAGZuschuss.Appearance = appearance6;
            this.btnInfoAGZuschuss.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoAGZuschuss.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAGZuschuss.Location = new System.Drawing.Point(234, 0);
            this.btnInfoAGZuschuss.Name = "btnInfoAGZuschuss";
            this.btnInfoAGZuschuss.Size = new System.Drawing.Size(22, 22);
            this.btnInfoAGZuschuss.TabIndex = 331;
            this.btnInfoAGZuschuss.TabStop = false;
            this.btnInfoAGZuschuss.Tag = "infoButton";
            this.btnInfoAGZuschuss.Click += new System.EventHandler(this.btnInfoAGZuschuss_Click);
            // 
            // btnRechnerArbeitgeberfoerderung
            // 
            appearance7.BackColor = System.Drawing.Color.Blue;
            appearance7.ForeColor = System.Drawing.Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Appearance = appearance7;
            this.btnRechnerArbeitgeberfoerderung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.ForeColor = System.Drawing.Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Location = new System.Drawing.Point(234, 0);
            this.btnRechnerArbeitgeberfoerderung.Name = "btnRechnerArbeitgeberfoerderung";
            this.btnRechnerArbeitgeberfoerderung.Size = new System.Drawing.Size(22, 22);
            this.btnRechnerArbeitgeberfoerderung.TabIndex = 295;
            this.btnRechnerArbeitgeberfoerderung.TabStop = false;
            this.btnRechnerArbeitgeberfoerderung.Tag = "calcButton";
            this.btnRechnerArbeitgeberfoerderung.Click += new System.EventHandler(this.btnRechnerArbeitgeberfoerderung_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(253, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "abzgl. Arbeitgeberzuschuss pro Monat";
            // 
            // btnArbeitgeberzuschuss
            // 
            this.btnArbeitgeberzuschuss.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance8.BackColor = System.Drawing.Color.Green;
            appearance8.ForeColor = System.Drawing.Color.Green;
            this.btnArbeitgeberzuschuss.Appearance = appearance8;
            this.btnArbeitgeberzuschuss.BackColorInternal = System.Drawing.Color.Green;
            this.btnArbeitgeberzuschuss.ForeColor = System.Drawing.Color.Green;
            this.btnArbeitgeberzuschuss.Location = new System.Drawing.Point(262, 0);
            this.btnArbeitgeberzuschuss.Name = "btnArbeitgeberzuschuss";
            this.btnArbeitgeberzuschuss.Size = new System.Drawing.Size(22, 22);
            this.btnArbeitgeberzuschuss.TabIndex = 294;
            this.btnArbeitgeberzuschuss.TabStop = false;
            this.btnArbeitgeberzuschuss.Tag = "detailButton";
            this.btnArbeitgeberzuschuss.Click += new System.EventHandler(this.btnArbeitgeberzuschuss_Click);
            // 
            // neArbeitgeberzuschuss
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neArbeitgeberzuschuss.Appearance = appearance9;
            this.neArbeitgeberzuschuss.AutoSize = false;
            this.neArbeitgeberzuschuss.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neArbeitgeberzuschuss.Location = new System.Drawing.Point(291, 0);
            this.neArbeitgeberzuschuss.Name = "neArbeitgeberzuschuss";
            this.neArbeitgeberzuschuss.PromptChar = ' ';
            this.neArbeitgeberzuschuss.ReadOnly = true;
            this.neArbeitgeberzuschuss.Size = new System.Drawing.Size(170, 22);
            this.neArbeitgeberzuschuss.TabIndex = 2;
            this.neArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitgeberzuschuss.TabStop = false;
            // 
            // pnlEntgeltumwandlung
            // 
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.label3);
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.neEntgeltumwandlung);
            this.pnlEntgeltumwandlung.Location = new System.Drawing.Point(0, 109);
            this.pnlEntgeltumwandlung.Name = "pnlEntgeltumwandlung";
            this.pnlEntgeltumwandlung.Size = new System.Drawing.Size(467, 22);
            this.pnlEntgeltumwandlung.TabIndex = 6;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(281, 22);
            this.label3.TabIndex = 1;
            this.label3.Text = "= Entgeltumwandlung pro Monat";
            // 
            // neEntgeltumwandlung
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEntgeltumwandlung.Appearance = appearance10;
            this.neEntgeltumwandlung.AutoSize = false;
            this.neEntgeltumwandlung.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neEntgeltumwandlung.Location = new System.Drawing.Point(291, 0);
            this.neEntgeltumwandlung.Name = "neEntgeltumwandlung";
            this.neEntgeltumwandlung.PromptChar = ' ';
            this.neEntgeltumwandlung.ReadOnly = true;
            this.neEntgeltumwandlung.Size = new System.Drawing.Size(170, 22);
            this.neEntgeltumwandlung.TabIndex = 2;
            this.neEntgeltumwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlung.TabStop = false;
            // 
            // pnlSozialversicherungsersparnis
            // 
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.lblSVErsparnis);
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.neSozialversicherungsErsparnis);
            this.pnlSozialversicherungsersparnis.Location = new System.Drawing.Point(0, 135);
            this.pnlSozialversicherungsersparnis.Name = "pnlSozialversicherungsersparnis";
            this.pnlSozialversicherungsersparnis.Size = new System.Drawing.Size(467, 22);
            this.pnlSozialversicherungsersparnis.TabIndex = 7;
            // 
            // lblSVErsparnis
            // 
            this.lblSVErsparnis.Location = new System.Drawing.Point(3, 0);
            this.lblSVErsparnis.Name = "lblSVErsparnis";
            this.lblSVErsparnis.Size = new System.Drawing.Size(281, 22);
            this.lblSVErsparnis.TabIndex = 1;
            this.lblSVErsparnis.Text = "abzgl. Sozialversicherungsersparnis pro Monat";
            // 
            // neSozialversicherungsErsparnis
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSozialversicherungsErsparnis.Appearance = appearance11;
            this.neSozialversicherungsErsparnis.AutoSize = false;
            this.neSozialversicherungsErsparnis.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neSozialversicherungsErsparnis.Location = new System.Drawing.Point(291, 0);
            this.neSozialversicherungsErsparnis.MaskInput = "{currency:-9.2}";
            this.neSozialversicherungsErsparnis.Name = "neSozialversicherungsErsparnis";
            this.neSozialversicherungsErsparnis.PromptChar = ' ';
            this.neSozialversicherungsErsparnis.ReadOnly = true;
            this.neSozialversicherungsErsparnis.Size = new System.Drawing.Size(170, 22);
            this.neSozialversicherungsErsparnis.TabIndex = 2;
            this.neSozialversicherungsErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSozialversicherungsErsparnis.TabStop = false;
            // 
            // pnlSteuerersparnis
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.neSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new System.Drawing.Point(0, 161);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new System.Drawing.Size(467, 22);
            this.pnlSteuerersparnis.TabIndex = 8;
            // 
            // lblSteuerersparnis
            // 
            this.lblSteuerersparnis.Location = new System.Drawing.Point(3, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new System.Drawing.Size(253, 22);
            this.lblSteuerersparnis.TabIndex = 1;
            this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
            // 
            // neSteuerErsparnis
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSteuerErsparnis.Appearance = appearance12;
            this.neSteuerErsparnis.AutoSize = false;
            this.neSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neSteuerErsparnis.Location = new System.Drawing.Point(291, 0);
            this.neSteuerErsparnis.Name = "neSteuerErsparnis";
            this.neSteuerErsparnis.PromptChar = ' ';
            this.neSteuerErsparnis.ReadOnly = true;
            this.neSteuerErsparnis.Size = new System.Drawing.Size(170, 22);
            this.neSteuerErsparnis.TabIndex = 2;
            this.neSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerErsparnis.TabStop = false;
            // 
            // pnlNettobeitrag
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettobeitrag);
            this.pnlNettobeitrag.Location = new System.Drawing.Point(0, 187);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new System.Drawing.Size(467, 22);
            this.pnlNettobeitrag.TabIndex = 9;
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new System.Drawing.Point(3, 0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new System.Drawing.Size(281, 22);
            this.lblNettobeitrag.TabIndex = 3;
            this.lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
            // 
            // neNettobeitrag
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance13;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neNettobeitrag.Location = new System.Drawing.Point(291, 0);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new System.Drawing.Size(170, 22);
            this.neNettobeitrag.TabIndex = 2;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitrag.TabStop = false;
            this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
            // 
            // grpOptionen
            // 
            this.grpOptionen.Controls.Add(this.flwpnlOptionen);
            this.grpOptionen.Location = new System.Drawing.Point(0, 271);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new System.Drawing.Size(495, 124);
            this.grpOptionen.TabIndex = 1;
            this.grpOptionen.Text = "Optionen";
            // 
            // flwpnlOptionen
            // 
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragsdynamik);
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragBisJahr);
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlProduktvariante);
            this.flwpnlOptionen.Location = new System.Drawing.Point(6, 25);
            this.flwpnlOptionen.Margin = new System.Windows.Forms.Padding(0);
            this.flwpnlOptionen.Name = "flwpnlOptionen";
            this.flwpnlOptionen.Size = new System.Drawing.Size(477, 96);
            this.flwpnlOptionen.TabIndex = 1;
            // 
            // pnlBeitragsdynamik
            // 
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.neBeitragsDynamik);
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.lblBeitragsdynamik);
            this.pnlBeitragsdynamik.Location = new System.Drawing.Point(0, 4);
            this.pnlBeitragsdynamik.Name = "pnlBeitragsdynamik";
            this.pnlBeitragsdynamik.Size = new System.Drawing.Size(467, 26);
            this.pnlBeitragsdynamik.TabIndex = 1;
            // 
            // neBeitragsDynamik
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragsDynamik.Appearance = appearance14;
            this.neBeitragsDynamik.AutoSize = false;
            this.neBeitragsDynamik.DataFilter = percentageDataFilter1;
            this.neBeitragsDynamik.Location = new System.Drawing.Point(291, 0);
            this.neBeitragsDynamik.Margin = new System.Windows.Forms.Padding(0);
            this.neBeitragsDynamik.MaskInput = "nnn.nn\\%";
            this.neBeitragsDynamik.MaxValue = 100;
            this.neBeitragsDynamik.Name = "neBeitragsDynamik";
            this.neBeitragsDynamik.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBeitragsDynamik.PromptChar = ' ';
            this.neBeitragsDynamik.Size = new System.Drawing.Size(170, 22);
            this.neBeitragsDynamik.TabIndex = 6;
            this.neBeitragsDynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragsDynamik.Validated += new System.EventHandler(this.neBeitragsDynamik_Validated);
            // 
            // lblBeitragsdynamik
            // 
            this.lblBeitragsdynamik.Location = new System.Drawing.Point(3, 2);
            this.lblBeitragsdynamik.Name = "lblBeitragsdynamik";
            this.lblBeitragsdynamik.Size = new System.Drawing.Size(281, 22);
            this.lblBeitragsdynamik.TabIndex = 5;
            this.lblBeitragsdynamik.Text = "Beitragsdynamik";
            // 
            // pnlBeitragBisJahr
            // 
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerNein);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerJa);
            this.pnlBeitragBisJahr.Location = new System.Drawing.Point(0, 34);
            this.pnlBeitragBisJahr.Name = "pnlBeitragBisJahr";
            this.pnlBeitragBisJahr.Size = new System.Drawing.Size(467, 23);
            this.pnlBeitragBisJahr.TabIndex = 2;
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(281, 23);
            this.lblProduktvariante.TabIndex = 7;
            this.lblProduktvariante.Text = "Beitragszahlungsdauer abkürzen?";
            // 
            // rbBeitragDauerKuerzerNein
            // 
            this.rbBeitragDauerKuerzerNein.AutoSize = true;
            this.rbBeitragDauerKuerzerNein.Location = new System.Drawing.Point(354, 3);
            this.rbBeitragDauerKuerzerNein.Name = "rbBeitragDauerKuerzerNein";
            this.rbBeitragDauerKuerzerNein.Size = new System.Drawing.Size(45, 17);
            this.rbBeitragDauerKuerzerNein.TabIndex = 4;
            this.rbBeitragDauerKuerzerNein.TabStop = true;
            this.rbBeitragDauerKuerzerNein.Text = "nein";
            // 
            // rbBeitragDauerKuerzerJa
            // 
            this.rbBeitragDauerKuerzerJa.AutoSize = true;
            this.rbBeitragDauerKuerzerJa.Location = new System.Drawing.Point(290, 3);
            this.rbBeitragDauerKuerzerJa.Name = "rbBeitragDauerKuerzerJa";
            this.rbBeitragDauerKuerzerJa.Size = new System.Drawing.Size(33, 17);
            this.rbBeitragDauerKuerzerJa.TabIndex = 4;
            this.rbBeitragDauerKuerzerJa.TabStop = true;
            this.rbBeitragDauerKuerzerJa.Text = "ja";
            this.rbBeitragDauerKuerzerJa.CheckedChanged += new System.EventHandler(this.rbBeitragDauerKuerzerJa_CheckedChanged);
            // 
            // pnlProduktvariante
            // 
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbBeitragsZahlungsdauer);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblBeitragBisJahr);
            this.pnlProduktvariante.Location = new System.Drawing.Point(0, 61);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new System.Drawing.Size(467, 30);
            this.pnlProduktvariante.TabIndex = 3;
            // 
            // cbBeitragsZahlungsdauer
            // 
            this.cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(290, 3);
            this.cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsZahlungsdauer.TabIndex = 5;
            this.cbBeitragsZahlungsdauer.ValueChanged += new System.EventHandler(this.cbBeitragsZahlungsdauer_SelectedIndexChanged);
            // 
            // lblBeitragBisJahr
            // 
            this.lblBeitragBisJahr.Location = new System.Drawing.Point(3, 0);
            this.lblBeitragBisJahr.Name = "lblBeitragBisJahr";
            this.lblBeitragBisJahr.Size = new System.Drawing.Size(281, 23);
            this.lblBeitragBisJahr.TabIndex = 10;
            this.lblBeitragBisJahr.Text = "Beitragszahlungsdauer in Jahren";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpBeitraege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.grpOptionen);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(500, 487);
            this.flowLayoutPanel1.TabIndex = 2;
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
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flwpnlBeitraege.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flwpnlOptionen.ClientArea;
            this.ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.HorizontalGap = 0;
            this.ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.VerticalGap = 4;
            this.ultraFlowLayoutManager3.WrapItems = false;
            // 
            // BAV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "BAV";
            this.Size = new System.Drawing.Size(500, 490);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitraege)).EndInit();
            this.grpBeitraege.ResumeLayout(false);
            this.flwpnlBeitraege.ClientArea.ResumeLayout(false);
            this.flwpnlBeitraege.ResumeLayout(false);
            this.pnlMaximalBeitrag.ClientArea.ResumeLayout(false);
            this.pnlMaximalBeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neMaximalBeitrag)).EndInit();
            this.pnlBeitragsvorgabe.ClientArea.ResumeLayout(false);
            this.pnlBeitragsvorgabe.ClientArea.PerformLayout();
            this.pnlBeitragsvorgabe.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvorgabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvorgabe)).EndInit();
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).EndInit();
            this.pnlArbeitgeberzuschuss.ClientArea.ResumeLayout(false);
            this.pnlArbeitgeberzuschuss.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neArbeitgeberzuschuss)).EndInit();
            this.pnlEntgeltumwandlung.ClientArea.ResumeLayout(false);
            this.pnlEntgeltumwandlung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlung)).EndInit();
            this.pnlSozialversicherungsersparnis.ClientArea.ResumeLayout(false);
            this.pnlSozialversicherungsersparnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSozialversicherungsErsparnis)).EndInit();
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerErsparnis)).EndInit();
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.flwpnlOptionen.ClientArea.ResumeLayout(false);
            this.flwpnlOptionen.ResumeLayout(false);
            this.pnlBeitragsdynamik.ClientArea.ResumeLayout(false);
            this.pnlBeitragsdynamik.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsDynamik)).EndInit();
            this.pnlBeitragBisJahr.ClientArea.ResumeLayout(false);
            this.pnlBeitragBisJahr.ClientArea.PerformLayout();
            this.pnlBeitragBisJahr.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
