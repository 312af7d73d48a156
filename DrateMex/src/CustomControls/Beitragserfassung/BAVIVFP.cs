/*
 * A WinForms panel that shows and edits the first-year pension contribution of one person,
 * selected by a VIPA value, against a VersorgungswegRente model that keeps annual amounts while
 * the panel shows monthly ones. A caller first passes the model, the person, the annual net
 * contribution and a flag to setData. setData hides rows for that flag and then calls fillGUI,
 * which copies every model value into the controls and sets which rows, buttons and inputs are
 * visible or editable. Each user change goes through one handler, which writes a single value into
 * the model and calls fillGUI again. The shared updating flag stops the change events raised
 * during that refill from writing back into the model.
 */
namespace DrateMex.CustomControls.Beitragserfassung
{
    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Base.Enums;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Adapter.Zeitdaten;
    using Common_Core.Model.Adapter.Zeitdaten.Input;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Collection;
    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.ButtonControls;
    using Common_UI.Components.Input;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Because fillGUI overrides the base control's method, code that holds this panel as a
    /// UIBasisControl refills it through that call.
    /// </summary>
    public class BAVIVFP : UIBasisControl
    {
        private const int GroupBoxHeight = 124;
        /// <summary>
        /// Annual net contribution as passed to setData. Only setData assigns it, so
        /// neNettobeitrag_Validated always compares user input against this first value, not
        /// against the last stored one.
        /// </summary>
        private decimal nettobeitrag;
        private VersorgungswegRente rente;
        private bool unterstuetzungskasse;
        /// <summary>
        /// The two Validated handlers do not read this flag. They run when a field loses focus, not
        /// when fillGUI writes a value.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Every model call is keyed by this value, and fillGUI uses it to choose the group title.
        /// </summary>
        private VIPA vipa;
        private IContainer components;
        private UltraGroupBox grpBeitraege;
        private UltraPanel flwpnlBeitraege;
        private UltraPanel pnlMaximalBeitrag;
        public UltraLabel lblMaximalbeitrag;
        private CurrencyInput neMaximalBeitrag;
        protected InfoButton btnInfo;
        private UltraPanel pnlBeitragsvorgabe;
        private UltraComboEditor cbBeitragsvorgabe;
        private UltraLabel label1;
        private UltraPanel pnlBeitragProMonat;
        private UltraLabel lblBeitragProMonat;
        private CurrencyInput neBeitragProMonat;
        private UltraPanel pnlArbeitgeberzuschuss;
        protected CalcButton btnRechnerArbeitgeberfoerderung;
        private UltraLabel label2;
        public DetailButton btnArbeitgeberzuschuss;
        private CurrencyInput neArbeitgeberzuschuss;
        private UltraPanel pnlEntgeltumwandlung;
        private UltraLabel label3;
        private CurrencyInput neEntgeltumwandlung;
        private UltraPanel pnlSozialversicherungsersparnis;
        private UltraLabel lblSVErsparnis;
        private CurrencyInput neSozialversicherungsErsparnis;
        private UltraPanel pnlSteuerersparnis;
        private UltraLabel lblSteuerersparnis;
        private CurrencyInput neSteuerErsparnis;
        private UltraPanel pnlNettobeitrag;
        private UltraLabel lblNettobeitrag;
        private CurrencyInput neNettobeitrag;
        private UltraGroupBox grpOptionen;
        private UltraPanel flwpnlOptionen;
        private UltraPanel pnlBeitragsdynamik;
        private UltraComboEditor cbBeitragsDynamik;
        private UltraLabel lblBeitragsdynamik;
        private UltraPanel pnlBeitragBisJahr;
        public UltraLabel lblProduktvariante;
        private RadioButton rbBeitragDauerKuerzerNein;
        private RadioButton rbBeitragDauerKuerzerJa;
        private UltraPanel pnlProduktvariante;
        private UltraComboEditor cbBeitragsJahre;
        private UltraLabel lblBeitragBisJahr;
        private UltraPanel pnlBeitragsDauer;
        public DetailButton btnHoechstbeitrag;
        private InfoButton infoBeitragszahlungsdauer;
        private BindingSource bindingBeitragsvorgabe;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private UltraFlowLayoutManager ultraFlowLayoutManager2;
        private InfoButton btnInfoAGZuschuss;

        public BAVIVFP()
        {
            // The binding source and combo boxes filled below are created here, so this call must
            // come first.
            this.InitializeComponent();
            // No application context exists at design time, so the combo boxes stay empty in the
            // designer.
            if (AppContextProvider.getApplicationContext() != null)
            {
                // Each pair holds the enum as Key and its text as Value. The combo binds
                // ValueMember to Key, so its Value is the Beitragsvorgabe itself, which the change
                // handler casts back.
                foreach (KeyValuePairJN<Enum, string> pairjn in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Beitragsvorgabe)))
                {
                    this.bindingBeitragsvorgabe.Add(pairjn);
                }
                BeitragsdynamikStateHandler.fillCombo(this.cbBeitragsDynamik, false);
            }
        }

        /// <summary>
        /// This must be called before the panel is used. Every handler reads vipa and rente, which
        /// are set only here.
        /// </summary>
        public void setData(VIPA vipa1, VersorgungswegRente rente1, decimal nettobeitrag1, bool unterstuetzungskasse1)
        {
            this.vipa = vipa1;
            this.rente = rente1;
            this.nettobeitrag = nettobeitrag1;
            this.unterstuetzungskasse = unterstuetzungskasse1;
            // Rows are hidden before fillGUI runs. The height that visibleBeitragszahlungsdauer
            // may set later in fillGUI therefore replaces the height set here.
            this.visibleunterstuetzungskasse();
            this.fillGUI();
        }

        /// <summary>
        /// Runs once per setData. The rows hidden here are not made visible again on later calls.
        /// </summary>
        private void visibleunterstuetzungskasse()
        {
            // With the designed row heights of 22 and 23 pixels, the group ends at 124 - 22 - 23 =
            // 79 pixels.
            if (this.unterstuetzungskasse)
            {
                this.pnlBeitragBisJahr.Visible = false;
                this.pnlProduktvariante.Visible = false;
                // The group starts from 124 pixels, the value of GroupBoxHeight, and loses the
                // height of both hidden rows.
                this.grpOptionen.Height = 0x7c - this.pnlBeitragBisJahr.Height - this.pnlProduktvariante.Height;
            }
        }

        /// <summary>
        /// This runs on every fillGUI. The branch that shows the panel again does not restore a
        /// group height set earlier by the other branch or by visibleunterstuetzungskasse.
        /// </summary>
        private void visibleBeitragszahlungsdauer()
        {
            // The options that shorten the payment term are offered only when at least 15 years
            // remain before the pension starts. For example, a pension start at 67 and a current
            // age of 50 leaves 17 years, so the panel is shown. A current age of 55 leaves 12
            // years, so it is hidden.
            if ((Kunde.getGrunddatenOutputs().getRentenbeginnAlter(new VIPA?(this.vipa)) - Kunde.getPerson(new VIPA?(this.vipa)).getAlter()) >= 15)
            {
                this.pnlBeitragsDauer.Visible = true;
            }
            else
            {
                this.pnlBeitragsDauer.Visible = false;
                if (!Kunde.isVerheiratet())
                {
                    // The options group shrinks to 65 pixels only for unmarried customers. Married
                    // customers keep the current height.
                    this.grpOptionen.Height = 0x41;
                }
            }
        }

        /// <summary>
        /// The two identifier checks are independent and case-sensitive. For any other program, the
        /// calculator button and the maximum-contribution detail button are shown, while the
        /// subsidy detail button and the info button are hidden.
        /// </summary>
        private void buttonvisibility()
        {
            if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVCheck"))
            {
                this.btnArbeitgeberzuschuss.Visible = true;
                this.btnRechnerArbeitgeberfoerderung.Visible = false;
            }
            else
            {
                this.btnArbeitgeberzuschuss.Visible = false;
                // The calculator button takes the screen position of the hidden detail button, so
                // the row keeps no gap.
                this.btnRechnerArbeitgeberfoerderung.Location = this.btnArbeitgeberzuschuss.Location;
                this.btnRechnerArbeitgeberfoerderung.Visible = true;
            }
            if (Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("FenleBex"))
            {
                this.btnHoechstbeitrag.Visible = false;
                this.btnInfo.Visible = true;
            }
            else
            {
                // The detail button moves into the slot of the hidden info button.
                this.btnHoechstbeitrag.Location = this.btnInfo.Location;
                this.btnHoechstbeitrag.Visible = true;
                this.btnInfo.Visible = false;
            }
        }

        public override void fillGUI()
        {
            // Writing control values below raises their ValueChanged and CheckedChanged handlers.
            // This flag stops those handlers from writing back into the model, and stops fillGUI
            // from running again while it is still filling the controls.
            if (!this.updating)
            {
                this.updating = true;
                this.buttonvisibility();
                this.visibleBeitragszahlungsdauer();
                // Any VIPA value other than INTERESSENT gets the partner title.
                if (this.vipa == VIPA.INTERESSENT)
                {
                    this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Interessent";
                }
                else
                {
                    this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Partner";
                }
                // Assigning Value raises ValueChanged, which is wired to
                // cbBeitragsvorgabe_SelectedIndexChanged. The updating flag keeps that handler
                // from acting here.
                this.cbBeitragsvorgabe.Value = this.rente.getBeitragsvorgabe(this.vipa);
                BeitragsdynamikStateHandler.selectValue(this.cbBeitragsDynamik, this.rente.getBeitragsDynamik(this.vipa));
                // Both buttons are set explicitly. Their change handlers are silenced by the
                // updating flag.
                this.rbBeitragDauerKuerzerJa.Checked = this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa);
                this.rbBeitragDauerKuerzerNein.Checked = !this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa);
                // The year list is rebuilt on every refill. When the term is not shortened, the
                // combo stays empty and disabled.
                this.cbBeitragsJahre.Items.Clear();
                if (this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa))
                {
                    // The savings phase length comes from the insurance start, the pension start
                    // year, the configured savings-year setting and monthly payment. For example,
                    // a phase of 25 years gives the 16 entries 10 through 25.
                    InputZeitdaten zeitdaten = new InputZeitdaten(this.rente.getVersicherungsbeginn(this.vipa), this.rente.getRentenbeginnJahr(this.vipa), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
                    ZeitdatenService service = new ZeitdatenService(zeitdaten);
                    this.cbBeitragsJahre.Enabled = true;
                    // The list runs from 10 years up to the length of the savings phase. If that
                    // phase is shorter than 10 years, the list stays empty.
                    for (int i = 10; i <= service.getOutputZeitdaten().getAnzahlJahreAnsparphase(); i++)
                    {
                        this.cbBeitragsJahre.Items.Add(i);
                    }
                    this.cbBeitragsJahre.Value = this.rente.getBeitragsZahlungsdauer(this.vipa);
                }
                else
                {
                    this.cbBeitragsJahre.Enabled = false;
                }
                // BAV_KLASSISCHE_RENTE falls through to the same branch as the two flex types.
                // Every other type hides the maximum row and the subsidy info button.
                switch (this.rente.getRententyp())
                {
                    case Rententyp.BAV_KLASSISCHE_RENTE:
                    // Only these pension types have a maximum contribution, so the maximum row and
                    // its info button appear only for them.
                    case Rententyp.BAV_FLEX_RENTE:
                    case Rententyp.BAV_FLEXFUTURE_RENTE:
                        this.pnlMaximalBeitrag.Visible = true;
                        this.btnInfoAGZuschuss.Visible = true;
                        break;

                    default:
                        this.pnlMaximalBeitrag.Visible = false;
                        this.btnInfoAGZuschuss.Visible = false;
                        break;
                }
                Beitragsvorgabe? beitragsvorgabe = this.rente.getBeitragsvorgabe(this.vipa);
                // GetValueOrDefault returns the enum's zero value when no value is set. The null
                // test keeps an unset value from matching when BEITRAG_DURCH_PRAEMIE is that zero
                // value.
                if ((beitragsvorgabe.GetValueOrDefault() == Beitragsvorgabe.BEITRAG_DURCH_PRAEMIE) && (beitragsvorgabe != null))
                {
                    // Exactly one of the two amounts can be edited. Here it is the gross amount,
                    // and the net amount follows from it. In the else branch the roles are
                    // reversed.
                    this.neBeitragProMonat.TabStop = true;
                    this.neNettobeitrag.TabStop = false;
                    this.neBeitragProMonat.ReadOnly = false;
                    this.neNettobeitrag.ReadOnly = true;
                }
                else
                {
                    this.neBeitragProMonat.TabStop = false;
                    this.neNettobeitrag.TabStop = true;
                    this.neBeitragProMonat.ReadOnly = true;
                    this.neNettobeitrag.ReadOnly = false;
                }
                // The model keeps annual amounts and the panel shows monthly ones. For example,
                // 1200 per year is shown as 100.
                this.neMaximalBeitrag.Value = this.rente.getMaximaleSparleistung(this.vipa) / 12M;
                this.neBeitragProMonat.Value = this.rente.getSparleistungAktuellesJahr(this.vipa) / 12M;
                // These factor values are shown exactly as the model returns them, without
                // division by 12.
                this.neSozialversicherungsErsparnis.Value = this.rente.getSozialVersicherungsersparnisFaktor(this.vipa);
                this.neSteuerErsparnis.Value = this.rente.getSteuerErsparnisErstesJahrAnsparphaseFaktor(this.vipa);
                this.neNettobeitrag.Value = this.rente.getNettobeitrag(this.vipa);
                this.neArbeitgeberzuschuss.Value = this.rente.getArbeitgeberFoerderungFaktor(this.vipa);
                this.neEntgeltumwandlung.Value = this.rente.getEntgeltumwandlungFaktor(this.vipa);
                // The flag is cleared only here. If a model call above throws, it stays true, and
                // later change handlers and fillGUI calls do nothing.
                this.updating = false;
            }
        }

        private void btnHoechstbeitrag_Click(object sender, EventArgs e)
        {
            // The panel is not refilled after this dialog closes, unlike after the calculator
            // dialog.
            new InfoBAVHoechstBeitrag(this.rente, this.vipa).ShowDialog(this);
        }

        private void btnRechnerArbeitgeberfoerderung_Click(object sender, EventArgs e)
        {
            new ErfassungArbeitgeberzuschuss(this.rente, this.vipa).ShowDialog(this);
            // The calculator dialog can change the employer subsidy, so the panel is refilled
            // after it closes.
            this.fillGUI();
        }

        private void btnArbeitgeberzuschuss_Click(object sender, EventArgs e)
        {
            new InfoBAVArbeitgeberzuschuss(this.rente, this.vipa).ShowDialog(this);
        }

        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The null test covers events that arrive before setData has stored a model.
            if (!this.updating && (this.rente != null))
            {
                // The combo's Value is the Key of the bound pair, so it can be cast straight to
                // the enum.
                this.rente.setBeitragsvorgabe(this.vipa, new Beitragsvorgabe?((Beitragsvorgabe)this.cbBeitragsvorgabe.Value));
                this.fillGUI();
            }
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoErmittlungHoechstbeitrags", "Ermittlung des Höchstbeitrags", "Info Höchstbeitrag");
        }

        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            // Monthly input becomes annual, so 150 is stored as 1800. ValidateMaximalbeitrag then
            // stores the amount again, either unchanged or capped at the maximum.
            this.rente.setSparleistungAktuellesJahr(this.vipa, this.neBeitragProMonat.Value * 12M);
            // The amount is read back from the model, so the limit is checked against the stored
            // value rather than the raw input.
            this.ValidateMaximalbeitrag(this.rente.getSparleistungAktuellesJahr(this.vipa) / 12M);
            // The refill shows the capped amount when the limit was exceeded.
            this.fillGUI();
        }

        private void cbBeitragsDynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!this.updating)
            {
                // The combo is filled by the same state handler, which turns the selected entry
                // back into the decimal rate that is stored.
                decimal selectedValue = BeitragsdynamikStateHandler.getSelectedValue(this.cbBeitragsDynamik);
                this.rente.setBeitragsDynamik(this.vipa, selectedValue);
                this.fillGUI();
            }
        }

        private void rbBeitragDauerKuerzerJa_CheckedChanged(object sender, EventArgs e)
        {
            if (!this.updating)
            {
                // When the user picks the other button, both buttons raise CheckedChanged.
                // Checking ja stores true here, and the unchecked nein stores !false, also true.
                // The same value is written twice and fillGUI runs twice.
                this.rente.setBeitragsZahlungsdauerKuerzen(this.vipa, this.rbBeitragDauerKuerzerJa.Checked);
                this.fillGUI();
            }
        }

        private void rbBeitragDauerKuerzerNein_CheckedChanged(object sender, EventArgs e)
        {
            if (!this.updating)
            {
                // Checking "nein" means the term is not shortened, so the value is the negation of
                // this button's state.
                this.rente.setBeitragsZahlungsdauerKuerzen(this.vipa, !this.rbBeitragDauerKuerzerNein.Checked);
                this.fillGUI();
            }
        }

        private void cbBeitragsJahre_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!this.updating)
            {
                // Items were added as int values, so the selected value unboxes directly to int.
                this.rente.setBeitragsZahlungsdauer(this.vipa, (int)this.cbBeitragsJahre.Value);
                this.fillGUI();
            }
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            // Validated also fires while the field is read only. Without this guard the displayed
            // net amount would be written back and overwrite the model.
            if (!this.neNettobeitrag.ReadOnly)
            {
                // The nettobeitrag field holds the annual figure passed to setData. The monthly
                // input is made annual before comparing, so any difference marks the contribution
                // as changed by the user.
                decimal jahresbeitrag = this.neNettobeitrag.Value * 12M;
                // For example, with 2400 from setData, an input of 200 gives 2400 and leaves the
                // flag alone, while 210 gives 2520 and sets it. Nothing on this panel sets the
                // flag back to false.
                if (this.nettobeitrag != jahresbeitrag)
                {
                    this.rente.setBeitragDurchUserGeaendert(true);
                }
                this.rente.setNettobeitrag(this.vipa, jahresbeitrag);
                // The gross amount is read after the net value is stored, so the limit check uses
                // whatever gross amount the model then reports.
                this.ValidateMaximalbeitrag(this.rente.getSparleistungAktuellesJahr(this.vipa) / 12M);
                this.fillGUI();
            }
        }

        /// <summary>
        /// The monthly amount is checked against the annual maximum divided by 12, but the model
        /// always stores annual values. For example, a maximum of 3000 gives 250 per month.
        /// Entering 300 shows the notice and stores 3000. Entering 200 stores 2400. The check
        /// applies only when the model reports a maximum.
        /// </summary>
        private void ValidateMaximalbeitrag(decimal sparleistung)
        {
            if (this.rente.isHatMaximaleSparleistung() && (sparleistung > (this.rente.getMaximaleSparleistung(this.vipa) / 12M)))
            {
                // C2 formats the monthly maximum as currency with two decimals in the current
                // culture. The dialog is modal, so the capped value is stored only after it
                // closes.
                new CustomMessageBox(string.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von {0:C2}.", this.rente.getMaximaleSparleistung(this.vipa) / 12M), "Hinweis").ShowDialog();
                this.rente.setSparleistungAktuellesJahr(this.vipa, this.rente.getMaximaleSparleistung(this.vipa));
            }
            else
            {
                this.rente.setSparleistungAktuellesJahr(this.vipa, sparleistung * 12M);
            }
        }

        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }

        /// <summary>
        /// This button is visible only for the three pension types that fillGUI lets show the
        /// maximum row.
        /// </summary>
        private void btnInfoAGZuschuss_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoArbeitgeberzuschussbAV363", "Arbeitgeber-Zuschuss", "Arbeitgeber-Zuschuss");
        }

        protected override void Dispose(bool disposing)
        {
            // components holds the binding source and both flow layout managers, which were
            // created with this container, so they are disposed together here.
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds both groups. Their rows are stacked vertically by two flow layout managers with a
        /// 4-pixel gap and no wrapping. The buttons that buttonvisibility swaps share the x
        /// positions 234 and 262, and the net amount field starts read only until fillGUI decides
        /// which amount is editable. The combo handlers are wired to ValueChanged, not to a
        /// selection event, so they also fire when fillGUI assigns a value.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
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
            this.grpBeitraege = new UltraGroupBox();
            this.flwpnlBeitraege = new UltraPanel();
            this.pnlMaximalBeitrag = new UltraPanel();
            this.btnHoechstbeitrag = new DetailButton();
            this.lblMaximalbeitrag = new UltraLabel();
            this.neMaximalBeitrag = new CurrencyInput();
            this.btnInfo = new InfoButton();
            this.pnlBeitragsvorgabe = new UltraPanel();
            this.cbBeitragsvorgabe = new UltraComboEditor();
            this.bindingBeitragsvorgabe = new BindingSource(this.components);
            this.label1 = new UltraLabel();
            this.pnlBeitragProMonat = new UltraPanel();
            this.lblBeitragProMonat = new UltraLabel();
            this.neBeitragProMonat = new CurrencyInput();
            this.pnlArbeitgeberzuschuss = new UltraPanel();
            this.btnInfoAGZuschuss = new InfoButton();
            this.btnRechnerArbeitgeberfoerderung = new CalcButton();
            this.label2 = new UltraLabel();
            this.btnArbeitgeberzuschuss = new DetailButton();
            this.neArbeitgeberzuschuss = new CurrencyInput();
            this.pnlEntgeltumwandlung = new UltraPanel();
            this.label3 = new UltraLabel();
            this.neEntgeltumwandlung = new CurrencyInput();
            this.pnlSozialversicherungsersparnis = new UltraPanel();
            this.lblSVErsparnis = new UltraLabel();
            this.neSozialversicherungsErsparnis = new CurrencyInput();
            this.pnlSteuerersparnis = new UltraPanel();
            this.lblSteuerersparnis = new UltraLabel();
            this.neSteuerErsparnis = new CurrencyInput();
            this.pnlNettobeitrag = new UltraPanel();
            this.lblNettobeitrag = new UltraLabel();
            this.neNettobeitrag = new CurrencyInput();
            this.grpOptionen = new UltraGroupBox();
            this.flwpnlOptionen = new UltraPanel();
            this.pnlBeitragsdynamik = new UltraPanel();
            this.cbBeitragsDynamik = new UltraComboEditor();
            this.lblBeitragsdynamik = new UltraLabel();
            this.pnlBeitragsDauer = new UltraPanel();
            this.pnlProduktvariante = new UltraPanel();
            this.infoBeitragszahlungsdauer = new InfoButton();
            this.cbBeitragsJahre = new UltraComboEditor();
            this.lblBeitragBisJahr = new UltraLabel();
            this.pnlBeitragBisJahr = new UltraPanel();
            this.lblProduktvariante = new UltraLabel();
            this.rbBeitragDauerKuerzerNein = new RadioButton();
            this.rbBeitragDauerKuerzerJa = new RadioButton();
            this.ultraFlowLayoutManager1 = new UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new UltraFlowLayoutManager(this.components);
            this.grpBeitraege.BeginInit();
            this.grpBeitraege.SuspendLayout();
            this.flwpnlBeitraege.ClientArea.SuspendLayout();
            this.flwpnlBeitraege.SuspendLayout();
            this.pnlMaximalBeitrag.ClientArea.SuspendLayout();
            this.pnlMaximalBeitrag.SuspendLayout();
            this.neMaximalBeitrag.BeginInit();
            this.pnlBeitragsvorgabe.ClientArea.SuspendLayout();
            this.pnlBeitragsvorgabe.SuspendLayout();
            this.cbBeitragsvorgabe.BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.bindingBeitragsvorgabe).BeginInit();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            this.neBeitragProMonat.BeginInit();
            this.pnlArbeitgeberzuschuss.ClientArea.SuspendLayout();
            this.pnlArbeitgeberzuschuss.SuspendLayout();
            this.neArbeitgeberzuschuss.BeginInit();
            this.pnlEntgeltumwandlung.ClientArea.SuspendLayout();
            this.pnlEntgeltumwandlung.SuspendLayout();
            this.neEntgeltumwandlung.BeginInit();
            this.pnlSozialversicherungsersparnis.ClientArea.SuspendLayout();
            this.pnlSozialversicherungsersparnis.SuspendLayout();
            this.neSozialversicherungsErsparnis.BeginInit();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            this.neSteuerErsparnis.BeginInit();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            this.neNettobeitrag.BeginInit();
            this.grpOptionen.BeginInit();
            this.grpOptionen.SuspendLayout();
            this.flwpnlOptionen.ClientArea.SuspendLayout();
            this.flwpnlOptionen.SuspendLayout();
            this.pnlBeitragsdynamik.ClientArea.SuspendLayout();
            this.pnlBeitragsdynamik.SuspendLayout();
            this.cbBeitragsDynamik.BeginInit();
            this.pnlBeitragsDauer.ClientArea.SuspendLayout();
            this.pnlBeitragsDauer.SuspendLayout();
            this.pnlProduktvariante.ClientArea.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            this.cbBeitragsJahre.BeginInit();
            this.pnlBeitragBisJahr.ClientArea.SuspendLayout();
            this.pnlBeitragBisJahr.SuspendLayout();
            this.ultraFlowLayoutManager1.BeginInit();
            this.ultraFlowLayoutManager2.BeginInit();
            base.SuspendLayout();
            this.grpBeitraege.Controls.Add(this.flwpnlBeitraege);
            this.grpBeitraege.Location = new Point(3, 3);
            this.grpBeitraege.Name = "grpBeitraege";
            this.grpBeitraege.Size = new Size(0x1ef, 0x107);
            this.grpBeitraege.TabIndex = 0;
            this.grpBeitraege.Text = "Beitrag im ersten Sparjahr";
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlMaximalBeitrag);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlBeitragsvorgabe);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlArbeitgeberzuschuss);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlEntgeltumwandlung);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlSozialversicherungsersparnis);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flwpnlBeitraege.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flwpnlBeitraege.Location = new Point(6, 0x1d);
            this.flwpnlBeitraege.Name = "flwpnlBeitraege";
            this.flwpnlBeitraege.Size = new Size(0x1e2, 0xe4);
            this.flwpnlBeitraege.TabIndex = 0;
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnHoechstbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.lblMaximalbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.neMaximalBeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnInfo);
            this.pnlMaximalBeitrag.Location = new Point(0, 4);
            this.pnlMaximalBeitrag.Name = "pnlMaximalBeitrag";
            this.pnlMaximalBeitrag.Size = new Size(0x1d3, 0x16);
            this.pnlMaximalBeitrag.TabIndex = 2;
            appearance.BackColor = Color.Green;
            appearance.ForeColor = Color.Green;
            this.btnHoechstbeitrag.Appearance = appearance;
            this.btnHoechstbeitrag.BackColorInternal = Color.Green;
            this.btnHoechstbeitrag.ForeColor = Color.Green;
            this.btnHoechstbeitrag.Location = new Point(0xea, 0);
            this.btnHoechstbeitrag.Name = "btnHoechstbeitrag";
            this.btnHoechstbeitrag.Size = new Size(0x16, 0x16);
            this.btnHoechstbeitrag.TabIndex = 0x128;
            this.btnHoechstbeitrag.TabStop = false;
            this.btnHoechstbeitrag.Tag = "detailButton";
            this.btnHoechstbeitrag.Click += new EventHandler(this.btnHoechstbeitrag_Click);
            this.lblMaximalbeitrag.Location = new Point(3, 0);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new Size(0xfd, 0x16);
            this.lblMaximalbeitrag.TabIndex = 1;
            this.lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
            appearance2.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance2.ForeColor = SystemColors.ControlText;
            appearance2.TextTrimming = TextTrimming.None;
            this.neMaximalBeitrag.Appearance = appearance2;
            this.neMaximalBeitrag.AutoSize = false;
            this.neMaximalBeitrag.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neMaximalBeitrag.Location = new Point(0x123, 0);
            this.neMaximalBeitrag.Name = "neMaximalBeitrag";
            this.neMaximalBeitrag.PromptChar = ' ';
            this.neMaximalBeitrag.ReadOnly = true;
            this.neMaximalBeitrag.Size = new Size(170, 0x16);
            this.neMaximalBeitrag.TabIndex = 0;
            this.neMaximalBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMaximalBeitrag.TabStop = false;
            appearance3.BackColor = Color.Red;
            appearance3.ForeColor = Color.Red;
            this.btnInfo.Appearance = appearance3;
            this.btnInfo.BackColorInternal = Color.Red;
            this.btnInfo.ForeColor = Color.Red;
            this.btnInfo.Location = new Point(0x106, 0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new Size(0x16, 0x16);
            this.btnInfo.TabIndex = 0x126;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new EventHandler(this.btnInfo_Click);
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.cbBeitragsvorgabe);
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.label1);
            this.pnlBeitragsvorgabe.Location = new Point(0, 30);
            this.pnlBeitragsvorgabe.Name = "pnlBeitragsvorgabe";
            this.pnlBeitragsvorgabe.Size = new Size(0x1d3, 0x17);
            this.pnlBeitragsvorgabe.TabIndex = 3;
            this.cbBeitragsvorgabe.DataSource = this.bindingBeitragsvorgabe;
            this.cbBeitragsvorgabe.DisplayMember = "Value";
            this.cbBeitragsvorgabe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvorgabe.Location = new Point(0x123, 0);
            this.cbBeitragsvorgabe.Name = "cbBeitragsvorgabe";
            this.cbBeitragsvorgabe.Size = new Size(170, 0x15);
            this.cbBeitragsvorgabe.TabIndex = 0;
            this.cbBeitragsvorgabe.ValueMember = "Key";
            this.cbBeitragsvorgabe.ValueChanged += new EventHandler(this.cbBeitragsvorgabe_SelectedIndexChanged);
            this.bindingBeitragsvorgabe.DataSource = typeof(KeyValuePairJN<Enum, string>);
            this.label1.Location = new Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new Size(0x119, 0x16);
            this.label1.TabIndex = 3;
            this.label1.Text = "Beitragsvorgabe";
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neBeitragProMonat);
            this.pnlBeitragProMonat.Location = new Point(0, 0x39);
            this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
            this.pnlBeitragProMonat.Size = new Size(0x1d3, 0x16);
            this.pnlBeitragProMonat.TabIndex = 4;
            this.lblBeitragProMonat.Location = new Point(3, 0);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new Size(0x119, 0x16);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "Bruttobeitrag pro Monat";
            appearance4.TextTrimming = TextTrimming.None;
            this.neBeitragProMonat.Appearance = appearance4;
            this.neBeitragProMonat.AutoSize = false;
            this.neBeitragProMonat.Location = new Point(0x123, 0);
            this.neBeitragProMonat.Name = "neBeitragProMonat";
            this.neBeitragProMonat.PromptChar = ' ';
            this.neBeitragProMonat.Size = new Size(170, 0x16);
            this.neBeitragProMonat.TabIndex = 1;
            this.neBeitragProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragProMonat.Validated += new EventHandler(this.neBeitragProMonat_Validated);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnInfoAGZuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnRechnerArbeitgeberfoerderung);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.label2);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.neArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.Location = new Point(0, 0x53);
            this.pnlArbeitgeberzuschuss.Name = "pnlArbeitgeberzuschuss";
            this.pnlArbeitgeberzuschuss.Size = new Size(0x1d3, 0x16);
            this.pnlArbeitgeberzuschuss.TabIndex = 6;
            appearance5.BackColor = Color.Red;
            appearance5.ForeColor = Color.Red;
            this.btnInfoAGZuschuss.Appearance = appearance5;
            this.btnInfoAGZuschuss.BackColorInternal = Color.Red;
            this.btnInfoAGZuschuss.ForeColor = Color.Red;
            this.btnInfoAGZuschuss.Location = new Point(0xea, 0);
            this.btnInfoAGZuschuss.Name = "btnInfoAGZuschuss";
            this.btnInfoAGZuschuss.Size = new Size(0x16, 0x16);
            this.btnInfoAGZuschuss.TabIndex = 0x14b;
            this.btnInfoAGZuschuss.TabStop = false;
            this.btnInfoAGZuschuss.Tag = "infoButton";
            this.btnInfoAGZuschuss.Click += new EventHandler(this.btnInfoAGZuschuss_Click);
            appearance6.BackColor = Color.Blue;
            appearance6.ForeColor = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Appearance = appearance6;
            this.btnRechnerArbeitgeberfoerderung.BackColorInternal = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.ForeColor = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Location = new Point(0xea, 0);
            this.btnRechnerArbeitgeberfoerderung.Name = "btnRechnerArbeitgeberfoerderung";
            this.btnRechnerArbeitgeberfoerderung.Size = new Size(0x16, 0x16);
            this.btnRechnerArbeitgeberfoerderung.TabIndex = 0x127;
            this.btnRechnerArbeitgeberfoerderung.TabStop = false;
            this.btnRechnerArbeitgeberfoerderung.Tag = "calcButton";
            this.btnRechnerArbeitgeberfoerderung.Click += new EventHandler(this.btnRechnerArbeitgeberfoerderung_Click);
            this.label2.Location = new Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(0xfd, 0x16);
            this.label2.TabIndex = 1;
            this.label2.Text = "abzgl. Arbeitgeberzuschuss pro Monat";
            this.btnArbeitgeberzuschuss.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance7.BackColor = Color.Green;
            appearance7.ForeColor = Color.Green;
            this.btnArbeitgeberzuschuss.Appearance = appearance7;
            this.btnArbeitgeberzuschuss.BackColorInternal = Color.Green;
            this.btnArbeitgeberzuschuss.ForeColor = Color.Green;
            this.btnArbeitgeberzuschuss.Location = new Point(0x106, 0);
            this.btnArbeitgeberzuschuss.Name = "btnArbeitgeberzuschuss";
            this.btnArbeitgeberzuschuss.Size = new Size(0x16, 0x16);
            this.btnArbeitgeberzuschuss.TabIndex = 0x126;
            this.btnArbeitgeberzuschuss.TabStop = false;
            this.btnArbeitgeberzuschuss.Tag = "detailButton";
            this.btnArbeitgeberzuschuss.Click += new EventHandler(this.btnArbeitgeberzuschuss_Click);
            appearance8.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance8.ForeColor = SystemColors.ControlText;
            appearance8.TextTrimming = TextTrimming.None;
            this.neArbeitgeberzuschuss.Appearance = appearance8;
            this.neArbeitgeberzuschuss.AutoSize = false;
            this.neArbeitgeberzuschuss.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neArbeitgeberzuschuss.Location = new Point(0x123, 0);
            this.neArbeitgeberzuschuss.Name = "neArbeitgeberzuschuss";
            this.neArbeitgeberzuschuss.PromptChar = ' ';
            this.neArbeitgeberzuschuss.ReadOnly = true;
            this.neArbeitgeberzuschuss.Size = new Size(170, 0x16);
            this.neArbeitgeberzuschuss.TabIndex = 2;
            this.neArbeitgeberzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neArbeitgeberzuschuss.TabStop = false;
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.label3);
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.neEntgeltumwandlung);
            this.pnlEntgeltumwandlung.Location = new Point(0, 0x6d);
            this.pnlEntgeltumwandlung.Name = "pnlEntgeltumwandlung";
            this.pnlEntgeltumwandlung.Size = new Size(0x1d3, 0x16);
            this.pnlEntgeltumwandlung.TabIndex = 10;
            this.label3.Location = new Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new Size(0x119, 0x16);
            this.label3.TabIndex = 1;
            this.label3.Text = "= Entgeltumwandlung pro Monat";
            appearance9.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance9.ForeColor = SystemColors.ControlText;
            appearance9.TextTrimming = TextTrimming.None;
            this.neEntgeltumwandlung.Appearance = appearance9;
            this.neEntgeltumwandlung.AutoSize = false;
            this.neEntgeltumwandlung.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neEntgeltumwandlung.Location = new Point(0x123, 0);
            this.neEntgeltumwandlung.Name = "neEntgeltumwandlung";
            this.neEntgeltumwandlung.PromptChar = ' ';
            this.neEntgeltumwandlung.ReadOnly = true;
            this.neEntgeltumwandlung.Size = new Size(170, 0x16);
            this.neEntgeltumwandlung.TabIndex = 2;
            this.neEntgeltumwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlung.TabStop = false;
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.lblSVErsparnis);
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.neSozialversicherungsErsparnis);
            this.pnlSozialversicherungsersparnis.Location = new Point(0, 0x87);
            this.pnlSozialversicherungsersparnis.Name = "pnlSozialversicherungsersparnis";
            this.pnlSozialversicherungsersparnis.Size = new Size(0x1d3, 0x16);
            this.pnlSozialversicherungsersparnis.TabIndex = 8;
            this.lblSVErsparnis.Location = new Point(3, 0);
            this.lblSVErsparnis.Name = "lblSVErsparnis";
            this.lblSVErsparnis.Size = new Size(0x119, 0x16);
            this.lblSVErsparnis.TabIndex = 1;
            this.lblSVErsparnis.Text = "abzgl. Sozialversicherungsersparnis pro Monat";
            appearance10.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance10.ForeColor = SystemColors.ControlText;
            appearance10.TextTrimming = TextTrimming.None;
            this.neSozialversicherungsErsparnis.Appearance = appearance10;
            this.neSozialversicherungsErsparnis.AutoSize = false;
            this.neSozialversicherungsErsparnis.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neSozialversicherungsErsparnis.Location = new Point(0x123, 0);
            this.neSozialversicherungsErsparnis.MaskInput = "{currency:-9.2}";
            this.neSozialversicherungsErsparnis.Name = "neSozialversicherungsErsparnis";
            this.neSozialversicherungsErsparnis.PromptChar = ' ';
            this.neSozialversicherungsErsparnis.ReadOnly = true;
            this.neSozialversicherungsErsparnis.Size = new Size(170, 0x16);
            this.neSozialversicherungsErsparnis.TabIndex = 2;
            this.neSozialversicherungsErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSozialversicherungsErsparnis.TabStop = false;
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.neSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new Point(0, 0xa1);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new Size(0x1d3, 0x16);
            this.pnlSteuerersparnis.TabIndex = 9;
            this.lblSteuerersparnis.Location = new Point(3, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new Size(0xfd, 0x16);
            this.lblSteuerersparnis.TabIndex = 1;
            this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
            appearance11.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance11.ForeColor = SystemColors.ControlText;
            appearance11.TextTrimming = TextTrimming.None;
            this.neSteuerErsparnis.Appearance = appearance11;
            this.neSteuerErsparnis.AutoSize = false;
            this.neSteuerErsparnis.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neSteuerErsparnis.Location = new Point(0x123, 0);
            this.neSteuerErsparnis.Name = "neSteuerErsparnis";
            this.neSteuerErsparnis.PromptChar = ' ';
            this.neSteuerErsparnis.ReadOnly = true;
            this.neSteuerErsparnis.Size = new Size(170, 0x16);
            this.neSteuerErsparnis.TabIndex = 2;
            this.neSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSteuerErsparnis.TabStop = false;
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettobeitrag);
            this.pnlNettobeitrag.Location = new Point(0, 0xbb);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new Size(0x1d3, 0x16);
            this.pnlNettobeitrag.TabIndex = 7;
            this.lblNettobeitrag.Location = new Point(3, 0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new Size(0x119, 0x16);
            this.lblNettobeitrag.TabIndex = 3;
            this.lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
            appearance12.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance12.ForeColor = SystemColors.ControlText;
            appearance12.TextTrimming = TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance12;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neNettobeitrag.Location = new Point(0x123, 0);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new Size(170, 0x16);
            this.neNettobeitrag.TabIndex = 2;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettobeitrag.TabStop = false;
            this.neNettobeitrag.Validated += new EventHandler(this.neNettobeitrag_Validated);
            this.grpOptionen.Controls.Add(this.flwpnlOptionen);
            this.grpOptionen.Location = new Point(3, 0x110);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new Size(0x1ef, 0x6a);
            this.grpOptionen.TabIndex = 9;
            this.grpOptionen.Text = "Optionen";
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragsdynamik);
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragsDauer);
            this.flwpnlOptionen.Location = new Point(6, 0x12);
            this.flwpnlOptionen.Margin = new Padding(0);
            this.flwpnlOptionen.Name = "flwpnlOptionen";
            this.flwpnlOptionen.Size = new Size(0x1dd, 0x51);
            this.flwpnlOptionen.TabIndex = 1;
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.cbBeitragsDynamik);
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.lblBeitragsdynamik);
            this.pnlBeitragsdynamik.Location = new Point(0, 4);
            this.pnlBeitragsdynamik.Name = "pnlBeitragsdynamik";
            this.pnlBeitragsdynamik.Size = new Size(0x1d3, 0x17);
            this.pnlBeitragsdynamik.TabIndex = 3;
            this.cbBeitragsDynamik.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsDynamik.Location = new Point(290, 0);
            this.cbBeitragsDynamik.Name = "cbBeitragsDynamik";
            this.cbBeitragsDynamik.Size = new Size(170, 0x15);
            this.cbBeitragsDynamik.TabIndex = 3;
            this.cbBeitragsDynamik.ValueChanged += new EventHandler(this.cbBeitragsDynamik_SelectedIndexChanged);
            this.lblBeitragsdynamik.Location = new Point(3, 0);
            this.lblBeitragsdynamik.Name = "lblBeitragsdynamik";
            this.lblBeitragsdynamik.Size = new Size(0x119, 0x16);
            this.lblBeitragsdynamik.TabIndex = 5;
            this.lblBeitragsdynamik.Text = "Beitragsdynamik";
            this.pnlBeitragsDauer.ClientArea.Controls.Add(this.pnlProduktvariante);
            this.pnlBeitragsDauer.ClientArea.Controls.Add(this.pnlBeitragBisJahr);
            this.pnlBeitragsDauer.Location = new Point(0, 0x1f);
            this.pnlBeitragsDauer.Margin = new Padding(3, 0, 3, 3);
            this.pnlBeitragsDauer.Name = "pnlBeitragsDauer";
            this.pnlBeitragsDauer.Size = new Size(0x1da, 50);
            this.pnlBeitragsDauer.TabIndex = 8;
            this.pnlProduktvariante.ClientArea.Controls.Add(this.infoBeitragszahlungsdauer);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbBeitragsJahre);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblBeitragBisJahr);
            this.pnlProduktvariante.Location = new Point(0, 0x19);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new Size(0x1d3, 0x17);
            this.pnlProduktvariante.TabIndex = 6;
            appearance13.BackColor = Color.Red;
            appearance13.ForeColor = Color.Red;
            this.infoBeitragszahlungsdauer.Appearance = appearance13;
            this.infoBeitragszahlungsdauer.BackColorInternal = Color.Red;
            this.infoBeitragszahlungsdauer.ForeColor = Color.Red;
            this.infoBeitragszahlungsdauer.Location = new Point(0x106, 0);
            this.infoBeitragszahlungsdauer.Name = "infoBeitragszahlungsdauer";
            this.infoBeitragszahlungsdauer.Size = new Size(0x16, 0x16);
            this.infoBeitragszahlungsdauer.TabIndex = 11;
            this.infoBeitragszahlungsdauer.TabStop = false;
            this.infoBeitragszahlungsdauer.Tag = "infoButton";
            this.infoBeitragszahlungsdauer.Click += new EventHandler(this.infoBeitragszahlungsdauer_Click);
            this.cbBeitragsJahre.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsJahre.Location = new Point(290, 0);
            this.cbBeitragsJahre.Name = "cbBeitragsJahre";
            this.cbBeitragsJahre.Size = new Size(170, 0x15);
            this.cbBeitragsJahre.TabIndex = 5;
            this.cbBeitragsJahre.ValueChanged += new EventHandler(this.cbBeitragsJahre_SelectedIndexChanged);
            this.lblBeitragBisJahr.Location = new Point(3, 0);
            this.lblBeitragBisJahr.Name = "lblBeitragBisJahr";
            this.lblBeitragBisJahr.Size = new Size(0xfd, 0x17);
            this.lblBeitragBisJahr.TabIndex = 10;
            this.lblBeitragBisJahr.Text = "Beitragszahlungsdauer in Jahren";
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerNein);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerJa);
            this.pnlBeitragBisJahr.Location = new Point(0, 0);
            this.pnlBeitragBisJahr.Margin = new Padding(0);
            this.pnlBeitragBisJahr.Name = "pnlBeitragBisJahr";
            this.pnlBeitragBisJahr.Size = new Size(0x1d3, 0x16);
            this.pnlBeitragBisJahr.TabIndex = 4;
            this.lblProduktvariante.Location = new Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new Size(0x119, 0x17);
            this.lblProduktvariante.TabIndex = 7;
            this.lblProduktvariante.Text = "Beitragszahlungsdauer abkürzen?";
            this.rbBeitragDauerKuerzerNein.Location = new Point(0x162, 0);
            this.rbBeitragDauerKuerzerNein.Name = "rbBeitragDauerKuerzerNein";
            this.rbBeitragDauerKuerzerNein.Size = new Size(0x3f, 0x16);
            this.rbBeitragDauerKuerzerNein.TabIndex = 4;
            this.rbBeitragDauerKuerzerNein.TabStop = true;
            this.rbBeitragDauerKuerzerNein.Text = "nein";
            this.rbBeitragDauerKuerzerNein.CheckedChanged += new EventHandler(this.rbBeitragDauerKuerzerNein_CheckedChanged);
            this.rbBeitragDauerKuerzerJa.Location = new Point(290, 0);
            this.rbBeitragDauerKuerzerJa.Name = "rbBeitragDauerKuerzerJa";
            this.rbBeitragDauerKuerzerJa.Size = new Size(0x36, 0x16);
            this.rbBeitragDauerKuerzerJa.TabIndex = 4;
            this.rbBeitragDauerKuerzerJa.TabStop = true;
            this.rbBeitragDauerKuerzerJa.Text = "ja";
            this.rbBeitragDauerKuerzerJa.CheckedChanged += new EventHandler(this.rbBeitragDauerKuerzerJa_CheckedChanged);
            this.ultraFlowLayoutManager1.ContainerControl = this.flwpnlBeitraege.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            this.ultraFlowLayoutManager2.ContainerControl = this.flwpnlOptionen.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            base.AutoScaleMode = AutoScaleMode.None;
            base.Controls.Add(this.grpOptionen);
            base.Controls.Add(this.grpBeitraege);
            base.Name = "BAVIVFP";
            base.Size = new Size(500, 0x183);
            this.grpBeitraege.EndInit();
            this.grpBeitraege.ResumeLayout(false);
            this.flwpnlBeitraege.ClientArea.ResumeLayout(false);
            this.flwpnlBeitraege.ResumeLayout(false);
            this.pnlMaximalBeitrag.ClientArea.ResumeLayout(false);
            this.pnlMaximalBeitrag.ResumeLayout(false);
            this.neMaximalBeitrag.EndInit();
            this.pnlBeitragsvorgabe.ClientArea.ResumeLayout(false);
            this.pnlBeitragsvorgabe.ClientArea.PerformLayout();
            this.pnlBeitragsvorgabe.ResumeLayout(false);
            this.cbBeitragsvorgabe.EndInit();
            ((System.ComponentModel.ISupportInitialize)this.bindingBeitragsvorgabe).EndInit();
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            this.neBeitragProMonat.EndInit();
            this.pnlArbeitgeberzuschuss.ClientArea.ResumeLayout(false);
            this.pnlArbeitgeberzuschuss.ResumeLayout(false);
            this.neArbeitgeberzuschuss.EndInit();
            this.pnlEntgeltumwandlung.ClientArea.ResumeLayout(false);
            this.pnlEntgeltumwandlung.ResumeLayout(false);
            this.neEntgeltumwandlung.EndInit();
            this.pnlSozialversicherungsersparnis.ClientArea.ResumeLayout(false);
            this.pnlSozialversicherungsersparnis.ResumeLayout(false);
            this.neSozialversicherungsErsparnis.EndInit();
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            this.neSteuerErsparnis.EndInit();
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            this.neNettobeitrag.EndInit();
            this.grpOptionen.EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.flwpnlOptionen.ClientArea.ResumeLayout(false);
            this.flwpnlOptionen.ResumeLayout(false);
            this.pnlBeitragsdynamik.ClientArea.ResumeLayout(false);
            this.pnlBeitragsdynamik.ClientArea.PerformLayout();
            this.pnlBeitragsdynamik.ResumeLayout(false);
            this.cbBeitragsDynamik.EndInit();
            this.pnlBeitragsDauer.ClientArea.ResumeLayout(false);
            this.pnlBeitragsDauer.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            this.cbBeitragsJahre.EndInit();
            this.pnlBeitragBisJahr.ClientArea.ResumeLayout(false);
            this.pnlBeitragBisJahr.ResumeLayout(false);
            this.ultraFlowLayoutManager1.EndInit();
            this.ultraFlowLayoutManager2.EndInit();
            base.ResumeLayout(false);
        }
    }
}
