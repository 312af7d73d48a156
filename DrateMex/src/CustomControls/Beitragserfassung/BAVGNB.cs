/*
 * Implements a WinForms user control for entering the first-year contribution of a company pension
 * for one person, selected by the VIPA value. setData stores the model and the context values,
 * fills the growth combo and calls fillGUI. fillGUI copies the yearly amounts from
 * VersorgungswegRente into monthly fields and sets which rows and buttons are visible. Edit
 * handlers write changes back into the same model and call fillGUI again. The shared 'updating'
 * flag stops the events raised during that refresh from writing back. setData must run before
 * fillGUI or any edit handler, because they read rente and base.Kunde.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using BriroBex.Common;
using Common_UI.ApplicationFrames;
using EvraRia.Collection;
using Common_Base.Enums;
using Common_UI.ButtonControls;
using Infragistics.Win;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinMaskedEdit;
using Common_UI.Components.Input;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Util;
using System.Windows.Forms.VisualStyles;

namespace DrateMex.CustomControls.Beitragserfassung
{
    /// <summary>
    /// Monthly fields are shown as yearly model values divided by 12, and edits are multiplied by
    /// 12 before they are stored.
    /// </summary>
    public class BAVGNB : UIBasisControl
    {
        /// <summary>
        /// The starting height for grpOptionen, used only when the support-fund case hides two
        /// rows.
        /// </summary>
        private const Int32 GroupBoxHeight = 124;
        /// <summary>
        /// The model every getter and setter goes through. It is null until setData runs.
        /// </summary>
        private VersorgungswegRente rente;
        /// <summary>
        /// The net amount passed to setData. It is never updated afterwards, so
        /// neNettobeitrag_Validated always compares against this first value.
        /// </summary>
        private decimal nettobeitrag;
        /// <summary>
        /// Chooses whose values each rente call reads and writes. It also picks the group title.
        /// </summary>
        private VIPA vipa;
        /// <summary>
        /// True while fillGUI is writing into controls. fillGUI and the guarded handlers return at
        /// once while it is set.
        /// </summary>
        private bool updating;
        private Boolean unterstuetzungskasse;
        /// <summary>
        /// At 20 or more the contribution-term rows are shown. The value is also passed to the
        /// validity check.
        /// </summary>
        private int aufschubdauer;
        /// <summary>
        /// Used only as an argument to the validity check.
        /// </summary>
        private int anzahlZahlungenEndjahr;
        /// <summary>
        /// The upper bound for the contribution-years list built in fillGUI.
        /// </summary>
        private int laufzeit;

        /// <summary>
        /// Owns the binding source and both flow layout managers, and is disposed in Dispose.
        /// </summary>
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
        private UltraLabel lblHinweis;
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

        public BAVGNB()
        {
            this.InitializeComponent();
            // Without an application context, for example in the designer, the data source for the
            // contribution-mode combo stays empty.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            //dataSource
            foreach (KeyValuePairJN<Enum, String> kvPair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Beitragsvorgabe)))
            {
                // Each pair has a Beitragsvorgabe value as Key and its display text as Value,
                // which matches the combo's ValueMember and DisplayMember.
                this.bindingBeitragsvorgabe.Add(kvPair);
            }
        }

        /// <summary>
        /// Stores all context first, so the visibility helpers and fillGUI see consistent values.
        /// It then applies the support-fund layout and the growth options before the first refresh.
        /// </summary>
        public void setData(VIPA vipa1, VersorgungswegRente rente1, decimal nettobeitrag1, Boolean unterstuetzungskasse1, int aufschubdauer1, int anzahlZahlungenEndjahr1, int laufzeit1)
        {
            this.vipa = vipa1;
            this.rente = rente1;
            this.nettobeitrag = nettobeitrag1;
            this.unterstuetzungskasse = unterstuetzungskasse1;
            this.aufschubdauer = aufschubdauer1;
            this.anzahlZahlungenEndjahr = anzahlZahlungenEndjahr1;
            this.laufzeit = laufzeit1;
            // Runs once per setData and not in fillGUI, so the height it sets can still be lowered
            // by visibleBeitragszahlungsdauer during the refresh.
            this.visibleunterstuetzungskasse();
            // Death-benefit pensions fill the growth combo with the alternate option set. This has
            // to happen before fillGUI selects the stored growth value.
            if (rente.getRententyp() != Rententyp.STERBEGELD)
            {
                // Every pension type other than STERBEGELD gets the standard growth options.
                BeitragsdynamikStateHandler.fillCombo(this.cbBeitragsDynamik, false);
            }
            else
            {
                BeitragsdynamikStateHandler.fillCombo(this.cbBeitragsDynamik, true);
            }
            this.fillGUI();

        }

        /// <summary>
        /// When the flag is false, the rows and the group height are left as they are.
        /// </summary>
        private void visibleunterstuetzungskasse()
        {
            if(this.unterstuetzungskasse)
            {
                this.pnlBeitragBisJahr.Visible = false;
                this.pnlProduktvariante.Visible = false;
                // Subtracting the two hidden rows from 124 gives the new group height. For
                // example, 124 - 22 - 23 = 79.
                this.grpOptionen.Height = GroupBoxHeight - this.pnlBeitragBisJahr.Height - this.pnlProduktvariante.Height;
            }
        }

        /// <summary>
        /// Called from each fillGUI. For example, with aufschubdauer 19 and an unmarried customer,
        /// the term rows are hidden and the group shrinks to 65. With aufschubdauer 19 and a
        /// married customer, the rows are hidden but the height stays unchanged.
        /// </summary>
        private void visibleBeitragszahlungsdauer()
        {
            if (this.aufschubdauer >= 20)
            {
                this.pnlBeitragsDauer.Visible = true;
            }
            else
            {
                this.pnlBeitragsDauer.Visible = false;
                if(!base.Kunde.isVerheiratet())
                {
                    this.grpOptionen.Height = 65;
                }
            }
        }

        //sichtbarkeit der Schaltflächen
        private void buttonvisibility()
        {
            // The identifiers are compared with string Equals, so the match is exact and
            // case-sensitive. The two checks are independent, and each controls its own pair of
            // buttons.
            if (base.Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("BAVCheck"))
            {
                this.btnArbeitgeberzuschuss.Visible = true;
                this.btnRechnerArbeitgeberfoerderung.Visible = false;
            }
            else
            {
                this.btnArbeitgeberzuschuss.Visible = false;
                // Outside BAVCheck the calculator button takes the detail button's place, so the
                // row has no gap.
                this.btnRechnerArbeitgeberfoerderung.Location = this.btnArbeitgeberzuschuss.Location;
                this.btnRechnerArbeitgeberfoerderung.Visible = true;
            }
            // Only FenleBex shows the info button instead of the maximum-contribution detail
            // button.
            if (base.Kunde.getAktuellesProgramm().getProgrammIdentifier().Equals("FenleBex"))
            {
                this.btnHoechstbeitrag.Visible = false;
                this.btnInfo.Visible = true;
            }
            else
            {
                // Outside FenleBex the maximum-contribution detail button takes the info button's
                // position.
                this.btnHoechstbeitrag.Location = this.btnInfo.Location;
                this.btnHoechstbeitrag.Visible = true;
                this.btnInfo.Visible = false;
            }
        }

        /// <summary>
        /// Reads the model into all controls and sets visibility and edit modes. It ends with the
        /// validity hint. Any handler that changes the model calls this to show the derived values.
        /// </summary>
        public override void fillGUI()
        {
            // The re-entrancy guard matters here. Assigning combo values and radio buttons below
            // raises ValueChanged and CheckedChanged, and those handlers call fillGUI again.
            // Without the guard, the model would be rewritten with half-filled control values.
            if (updating)
                return;
            // Set before the first control assignment, because every assignment below can raise a
            // handler.
            updating = true;

            //sichtbarkeiten der Schaltflaechen Hoechstbeitrag, Arbeitgeberzuschuss und Info
            this.buttonvisibility();
            //sichtbarkeit Beitragszahlungsdauer
            this.visibleBeitragszahlungsdauer();
            
            // VIPA.I gets the interested-party title, and every other value gets the partner
            // title.
            switch (this.vipa)
            {
                case VIPA.I:
                    this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Interessent";
                    break;
                default:
                    this.grpBeitraege.Text = "Beitrag im ersten Sparjahr - Partner";
                    break;
            }
            // The combo's value is the enum Key of the bound pairs, so the model value selects its
            // matching entry.
            this.cbBeitragsvorgabe.Value = this.rente.getBeitragsvorgabe(this.vipa);

            BeitragsdynamikStateHandler.selectValue(this.cbBeitragsDynamik, this.rente.getBeitragsDynamik(this.vipa));

            this.rbBeitragDauerKuerzerJa.Checked = this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa);
            // Both radio buttons are set explicitly, so each one's CheckedChanged sees the final
            // state. Their handlers return early while 'updating' is set.
            this.rbBeitragDauerKuerzerNein.Checked = !this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa);

            // Items are rebuilt on every refresh, so the list always follows the current laufzeit
            // and product variant.
            this.cbBeitragsJahre.Items.Clear();
            // When shortening is off, the list stays empty and disabled. The stored term is then
            // not shown.
            if (this.rente.isBeitragsZahlungsdauerKuerzen(this.vipa))
            {
                this.cbBeitragsJahre.Enabled = true;

                // For example, with laufzeit 40 and RR_KOMBI the list holds 10 to 35, which is 26
                // entries. With another variant it holds 10 to 40, which is 31 entries.
                Int32 maxJahre = this.laufzeit;
                // Nullable, so a model without a variant falls through to the plain laufzeit
                // bound.
                ProduktVariante? variante = this.rente.getProduktVariante();
                // For RR_KOMBI the selectable term is capped at 35 years, otherwise at laufzeit.
                // The list always starts at 10, so if maxJahre is below 10 the list stays empty.
                if (variante == ProduktVariante.RR_KOMBI && variante != null)
                    maxJahre = Math.Min(this.laufzeit, 35);
                for (Int32 i = 10; i <= maxJahre; i++)
                {
                    this.cbBeitragsJahre.Items.Add(i);
                }
                // Setting Value after filling the items raises ValueChanged. The handler skips it
                // because 'updating' is still true.
                this.cbBeitragsJahre.Value = this.rente.getBeitragsZahlungsdauer(this.vipa);
            }
            else
            {
                this.cbBeitragsJahre.Enabled = false;
            }

            // Only the three listed pension types show the maximum-contribution row and the
            // employer-subsidy info button. All other types hide both.
            switch (this.rente.getRententyp())
            {
                case Rententyp.STERBEGELD:
                case Rententyp.RENTE:
                case Rententyp.RENTE_STERBEGELD:
                    this.pnlMaximalBeitrag.Visible = true;
                    this.btnInfoAGZuschuss.Visible = true;
                    break;
                default:
                    this.pnlMaximalBeitrag.Visible = false;
                    this.btnInfoAGZuschuss.Visible = false;
                    break;
            }

            // Only one of gross or net is editable, depending on the contribution mode. The other
            // field is derived by the model and shown read-only, and its tab stop is removed.
            if (this.rente.getBeitragsvorgabe(this.vipa) == Beitragsvorgabe.BRUTTOEINGABE)
            {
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

            // The model holds yearly amounts, and the panel shows monthly values by dividing by
            // 12. For example, a yearly amount of 2400 shows as 200.
            this.neMaximalBeitrag.Value = (this.rente.getMaximaleSparleistung(this.vipa) / 12);
            this.neBeitragProMonat.Value = (this.rente.getSparleistungAktuellesJahr(this.vipa) / 12);
            this.neSteuerErsparnis.Value = (this.rente.getSteuerErsparnisErstesJahrAnsparphase(this.vipa) / 12);
            this.neSozialversicherungsErsparnis.Value = (this.rente.getSozialVersicherungsersparnis(this.vipa) / 12);
            // The net amount is shown without dividing by 12. neNettobeitrag_Validated multiplies
            // the field by 12 before storing it.
            this.neNettobeitrag.Value = (this.rente.getNettobeitrag(this.vipa));

            this.neArbeitgeberzuschuss.Value = (this.rente.getArbeitgeberFoerderung(this.vipa) / 12);
            this.neEntgeltumwandlung.Value = (this.rente.getEntgeltumwandlung(this.vipa) / 12);


             
            // The check receives the yearly gross amount, not the monthly field value, along with
            // the person's exact age at insurance start and the context values from setData. Any
            // text it returns becomes the warning hint.
            this.lblHinweis.Text = ValidityCheck.getErrorText(this.rente.getRententyp(), this.rente.getProduktVariante(), this.rente.getSparleistungAktuellesJahr(this.vipa),
                this.rente.getEinmalBeitrag(), this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(this.vipa), this.Kunde.getPerson(this.vipa).getAlterExakt(this.rente.getVersicherungsbeginn(this.vipa)),
                this.rente.getBeitragsvariante(), this.vipa, 0, false,
                this.Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV(), this.aufschubdauer, this.anzahlZahlungenEndjahr,false,false);
            
            // The hint label is shown only when the validity check returns text.
            this.lblHinweis.Visible = !StringUtilJN.isNullOrEmpty(this.lblHinweis.Text);

            updating = false;
        }


        /// <summary>
        /// The dialog is modal and gets the model and person. No refresh follows, unlike the
        /// calculator button.
        /// </summary>
        private void btnHoechstbeitrag_Click(object sender, EventArgs e)
        {
            InfoBAVHoechstBeitrag r = new InfoBAVHoechstBeitrag(this.rente, this.vipa);
            r.ShowDialog(this);
        }

        /// <summary>
        /// The calculator dialog works on the same rente object. Because ShowDialog blocks, fillGUI
        /// runs only after it closes and shows whatever the dialog left in the model.
        /// </summary>
        private void btnRechnerArbeitgeberfoerderung_Click(object sender, EventArgs e)
        {
            ErfassungArbeitgeberzuschuss eaz = new ErfassungArbeitgeberzuschuss(this.rente, this.vipa);
            eaz.ShowDialog(this);
            this.fillGUI();
        }

        private void btnArbeitgeberzuschuss_Click(object sender, EventArgs e)
        {
            InfoBAVArbeitgeberzuschuss iaz = new InfoBAVArbeitgeberzuschuss(this.rente, this.vipa);
            iaz.ShowDialog(this);
        }

        /// <summary>
        /// Wired to ValueChanged in InitializeComponent. Unlike the other handlers, it also returns
        /// when rente is not set yet, which is the case before setData.
        /// </summary>
        private void cbBeitragsvorgabe_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating || this.rente == null)
                return;
            // The cast works because Value is the Key of the selected pair, and that Key is a
            // Beitragsvorgabe.
            this.rente.setBeitragsvorgabe(this.vipa, (Beitragsvorgabe)this.cbBeitragsvorgabe.Value);
            this.fillGUI();
        }

        /// <summary>
        /// Opens the explanation of how the maximum contribution is determined. The button is
        /// visible only in FenleBex.
        /// </summary>
        private void btnInfo_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoErmittlungHoechstbeitrags", "Ermittlung des Höchstbeitrags", "Info Höchstbeitrag");
        }

        /// <summary>
        /// There is no 'updating' or ReadOnly check here. Validated fires only when focus leaves
        /// the field, not during fillGUI's assignments.
        /// </summary>
        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            // Stores the gross amount first, then checks it against the cap, which may overwrite
            // it. fillGUI then shows the result.
            this.rente.setSparleistungAktuellesJahr(this.vipa, this.neBeitragProMonat.Value * 12);
            // For example, entering 250 stores 3000, and the check gets 3000 / 12 = 250. Under the
            // cap, 250 * 12 = 3000 is written back unchanged.
            this.ValidateMaximalbeitrag(this.rente.getSparleistungAktuellesJahr(this.vipa) / 12);
            // The handlers that check 'updating' ignore events fired while fillGUI is filling the
            // controls. The Validated handlers run on user focus changes and call fillGUI
            // directly.
            this.fillGUI();
        }

        /// <summary>
        /// Wired to ValueChanged. The selected entry is turned back into the model's decimal growth
        /// value by the same handler class that filled the combo.
        /// </summary>
        private void cbBeitragsDynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // Selection and mapping stay in BeitragsdynamikStateHandler, so this control never
            // reads the combo items directly.
            decimal selectedValue = BeitragsdynamikStateHandler.getSelectedValue(this.cbBeitragsDynamik);
            this.rente.setBeitragsDynamik(this.vipa, selectedValue);
            this.fillGUI();
        }

        private void rbBeitragDauerKuerzerJa_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // Stores the "yes" button's own state. The "no" handler stores the opposite of its
            // state.
            this.rente.setBeitragsZahlungsdauerKuerzen(this.vipa, this.rbBeitragDauerKuerzerJa.Checked);
            this.fillGUI();
        }

        private void rbBeitragDauerKuerzerNein_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // The "no" button stores the inverse of its own state. Both buttons fire on one
            // switch, and both write the same value.
            this.rente.setBeitragsZahlungsdauerKuerzen(this.vipa, (!this.rbBeitragDauerKuerzerNein.Checked));
            this.fillGUI();
        }

        /// <summary>
        /// Wired to ValueChanged. Clearing and refilling the items in fillGUI happens under the
        /// guard, so it writes nothing back.
        /// </summary>
        private void cbBeitragsJahre_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // This cast assumes a value is selected. The list holds only Int32 entries.
            this.rente.setBeitragsZahlungsdauer(this.vipa, (int)this.cbBeitragsJahre.Value);
            this.fillGUI();
        }

        /// <summary>
        /// Active only in net-entry mode, where fillGUI makes this field editable.
        /// </summary>
        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            // In gross-entry mode the field is read-only, so leaving it changes nothing in the
            // model.
            if (this.neNettobeitrag.ReadOnly)
                return;

            // The field is monthly and the model is yearly. For example, 150 entered gives 1800
            // per year.
            decimal aktuellerNettobeitrag = this.neNettobeitrag.Value * 12;
            // The user-changed flag is set only when the value differs from the net amount passed
            // into setData. Re-confirming the same value leaves the flag as it was.
            if (this.nettobeitrag != aktuellerNettobeitrag)
                this.rente.setBeitragDurchUserGeaendert(true);

            // The yearly net amount goes to the model first. The gross amount checked below is
            // then read back from rente.
            this.rente.setNettobeitrag(this.vipa, aktuellerNettobeitrag);
            // The cap is always checked on the gross amount the model now holds, turned monthly,
            // even when the user typed a net value.
            this.ValidateMaximalbeitrag(this.rente.getSparleistungAktuellesJahr(this.vipa) / 12);
            this.fillGUI();
        }

        /// <summary>
        /// Takes a monthly gross amount and always writes a yearly amount back, either the amount
        /// itself or the cap.
        /// </summary>
        private void ValidateMaximalbeitrag(decimal sparleistung)
        {
            // When a maximum exists, a monthly amount above max/12 is replaced by the yearly
            // maximum. For example, with a maximum of 3600, an entry of 350 per month is reset to
            // 3600 per year, which is 300 per month.
            if (this.rente.isHatMaximaleSparleistung() && sparleistung > this.rente.getMaximaleSparleistung(this.vipa) / 12)
            {
                // The message shows the monthly cap formatted as currency in the current culture.
                CustomMessageBox messageBox = new CustomMessageBox(String.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von {0:C2}.", (this.rente.getMaximaleSparleistung(this.vipa)/12)), "Hinweis");
                messageBox.ShowDialog();
                // Stores the yearly maximum, not the monthly value that was compared. With a
                // maximum of 3600, this stores 3600.
                this.rente.setSparleistungAktuellesJahr(this.vipa, this.rente.getMaximaleSparleistung(this.vipa));
            }
            else
            {
                // Writes the monthly value back as a yearly amount.
                this.rente.setSparleistungAktuellesJahr(this.vipa, sparleistung * 12);
            }
        }

        /// <summary>
        /// Explains the contribution term. The button sits in the row with the years combo.
        /// </summary>
        private void infoBeitragszahlungsdauer_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBeitragserfassungBeitragszahlungsdauer", "Beitragszahlungsdauer", "Info");
        }

        /// <summary>
        /// The button is visible only for the pension types listed in fillGUI.
        /// </summary>
        private void btnInfoAGZuschuss_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoArbeitgeberzuschussbAV363", "Arbeitgeber-Zuschuss", "Arbeitgeber-Zuschuss");
        }

        /// <summary>
        /// Disposes the binding source and the layout managers through components. The child
        /// controls are released by the base class.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the two groups and the hint label. The combos are wired to ValueChanged, the
        /// radio buttons to CheckedChanged and the gross and net fields to Validated. The net field
        /// starts read-only until fillGUI sets the mode. Rows in both groups are stacked by the two
        /// flow layout managers, vertically with a 4-pixel gap and no wrapping.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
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
            this.lblHinweis = new UltraLabel();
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
            ((ISupportInitialize)(this.grpBeitraege)).BeginInit();
            this.grpBeitraege.SuspendLayout();
            this.flwpnlBeitraege.ClientArea.SuspendLayout();
            this.flwpnlBeitraege.SuspendLayout();
            this.pnlMaximalBeitrag.ClientArea.SuspendLayout();
            this.pnlMaximalBeitrag.SuspendLayout();
            ((ISupportInitialize)(this.neMaximalBeitrag)).BeginInit();
            this.pnlBeitragsvorgabe.ClientArea.SuspendLayout();
            this.pnlBeitragsvorgabe.SuspendLayout();
            ((ISupportInitialize)(this.cbBeitragsvorgabe)).BeginInit();
            ((ISupportInitialize)(this.bindingBeitragsvorgabe)).BeginInit();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((ISupportInitialize)(this.neBeitragProMonat)).BeginInit();
            this.pnlArbeitgeberzuschuss.ClientArea.SuspendLayout();
            this.pnlArbeitgeberzuschuss.SuspendLayout();
            ((ISupportInitialize)(this.neArbeitgeberzuschuss)).BeginInit();
            this.pnlEntgeltumwandlung.ClientArea.SuspendLayout();
            this.pnlEntgeltumwandlung.SuspendLayout();
            ((ISupportInitialize)(this.neEntgeltumwandlung)).BeginInit();
            this.pnlSozialversicherungsersparnis.ClientArea.SuspendLayout();
            this.pnlSozialversicherungsersparnis.SuspendLayout();
            ((ISupportInitialize)(this.neSozialversicherungsErsparnis)).BeginInit();
            this.pnlSteuerersparnis.ClientArea.SuspendLayout();
            this.pnlSteuerersparnis.SuspendLayout();
            ((ISupportInitialize)(this.neSteuerErsparnis)).BeginInit();
            this.pnlNettobeitrag.ClientArea.SuspendLayout();
            this.pnlNettobeitrag.SuspendLayout();
            ((ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            ((ISupportInitialize)(this.grpOptionen)).BeginInit();
            this.grpOptionen.SuspendLayout();
            this.flwpnlOptionen.ClientArea.SuspendLayout();
            this.flwpnlOptionen.SuspendLayout();
            this.pnlBeitragsdynamik.ClientArea.SuspendLayout();
            this.pnlBeitragsdynamik.SuspendLayout();
            ((ISupportInitialize)(this.cbBeitragsDynamik)).BeginInit();
            this.pnlBeitragsDauer.ClientArea.SuspendLayout();
            this.pnlBeitragsDauer.SuspendLayout();
            this.pnlProduktvariante.ClientArea.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            ((ISupportInitialize)(this.cbBeitragsJahre)).BeginInit();
            this.pnlBeitragBisJahr.ClientArea.SuspendLayout();
            this.pnlBeitragBisJahr.SuspendLayout();
            ((ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBeitraege
            // 
            this.grpBeitraege.Controls.Add(this.flwpnlBeitraege);
            this.grpBeitraege.Location = new Point(3, 3);
            this.grpBeitraege.Name = "grpBeitraege";
            this.grpBeitraege.Size = new Size(495, 263);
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
            this.flwpnlBeitraege.Location = new Point(6, 25);
            this.flwpnlBeitraege.Name = "flwpnlBeitraege";
            this.flwpnlBeitraege.Size = new Size(482, 226);
            this.flwpnlBeitraege.TabIndex = 0;
            // 
            // pnlMaximalBeitrag
            // 
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnHoechstbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.lblMaximalbeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.neMaximalBeitrag);
            this.pnlMaximalBeitrag.ClientArea.Controls.Add(this.btnInfo);
            this.pnlMaximalBeitrag.Location = new Point(0, 4);
            this.pnlMaximalBeitrag.Name = "pnlMaximalBeitrag";
            this.pnlMaximalBeitrag.Size = new Size(467, 22);
            this.pnlMaximalBeitrag.TabIndex = 2;
            // 
            // btnHoechstbeitrag
            // 
            appearance1.BackColor = Color.Green;
            appearance1.ForeColor = Color.Green;
            this.btnHoechstbeitrag.Appearance = appearance1;
            this.btnHoechstbeitrag.BackColorInternal = Color.Green;
            this.btnHoechstbeitrag.ForeColor = Color.Green;
            this.btnHoechstbeitrag.Location = new Point(234, 0);
            this.btnHoechstbeitrag.Name = "btnHoechstbeitrag";
            this.btnHoechstbeitrag.Size = new Size(22, 22);
            this.btnHoechstbeitrag.TabIndex = 296;
            this.btnHoechstbeitrag.TabStop = false;
            this.btnHoechstbeitrag.Tag = "detailButton";
            this.btnHoechstbeitrag.Click += new EventHandler(this.btnHoechstbeitrag_Click);
            // 
            // lblMaximalbeitrag
            // 
            this.lblMaximalbeitrag.Location = new Point(3, 0);
            this.lblMaximalbeitrag.Name = "lblMaximalbeitrag";
            this.lblMaximalbeitrag.Size = new Size(253, 22);
            this.lblMaximalbeitrag.TabIndex = 1;
            this.lblMaximalbeitrag.Text = "Höchstbeitrag pro Monat";
            // 
            // neMaximalBeitrag
            // 
            appearance2.BackColor = Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = SystemColors.ControlText;
            appearance2.TextTrimming = TextTrimming.None;
            this.neMaximalBeitrag.Appearance = appearance2;
            this.neMaximalBeitrag.AutoSize = false;
            this.neMaximalBeitrag.BackColor = Color.FromArgb(212, 208, 200);
            this.neMaximalBeitrag.Location = new Point(291, 0);
            this.neMaximalBeitrag.Name = "neMaximalBeitrag";
            this.neMaximalBeitrag.PromptChar = ' ';
            this.neMaximalBeitrag.ReadOnly = true;
            this.neMaximalBeitrag.Size = new Size(170, 22);
            this.neMaximalBeitrag.TabIndex = 0;
            this.neMaximalBeitrag.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neMaximalBeitrag.TabStop = false;
            // 
            // btnInfo
            // 
            appearance3.BackColor = Color.Red;
            appearance3.ForeColor = Color.Red;
            this.btnInfo.Appearance = appearance3;
            this.btnInfo.BackColorInternal = Color.Red;
            this.btnInfo.ForeColor = Color.Red;
            this.btnInfo.Location = new Point(262, 0);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new Size(22, 22);
            this.btnInfo.TabIndex = 294;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new EventHandler(this.btnInfo_Click);
            // 
            // pnlBeitragsvorgabe
            // 
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.cbBeitragsvorgabe);
            this.pnlBeitragsvorgabe.ClientArea.Controls.Add(this.label1);
            this.pnlBeitragsvorgabe.Location = new Point(0, 30);
            this.pnlBeitragsvorgabe.Name = "pnlBeitragsvorgabe";
            this.pnlBeitragsvorgabe.Size = new Size(467, 23);
            this.pnlBeitragsvorgabe.TabIndex = 3;
            // 
            // cbBeitragsvorgabe
            // 
            this.cbBeitragsvorgabe.DataSource = this.bindingBeitragsvorgabe;
            this.cbBeitragsvorgabe.DisplayMember = "Value";
            this.cbBeitragsvorgabe.DropDownStyle = DropDownStyle.DropDownList;
            this.cbBeitragsvorgabe.Location = new Point(291, 0);
            this.cbBeitragsvorgabe.Name = "cbBeitragsvorgabe";
            this.cbBeitragsvorgabe.Size = new Size(170, 21);
            this.cbBeitragsvorgabe.TabIndex = 0;
            this.cbBeitragsvorgabe.ValueMember = "Key";
            this.cbBeitragsvorgabe.ValueChanged += new EventHandler(this.cbBeitragsvorgabe_SelectedIndexChanged);
            // 
            // bindingBeitragsvorgabe
            // 
            this.bindingBeitragsvorgabe.DataSource = typeof(KeyValuePairJN<Enum, String>);
            // 
            // label1
            // 
            this.label1.Location = new Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new Size(253, 22);
            this.label1.TabIndex = 3;
            this.label1.Text = "Beitragsvorgabe";
            // 
            // pnlBeitragProMonat
            // 
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neBeitragProMonat);
            this.pnlBeitragProMonat.Location = new Point(0, 57);
            this.pnlBeitragProMonat.Name = "pnlBeitragProMonat";
            this.pnlBeitragProMonat.Size = new Size(467, 22);
            this.pnlBeitragProMonat.TabIndex = 4;
            // 
            // lblBeitragProMonat
            // 
            this.lblBeitragProMonat.Location = new Point(3, 0);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new Size(281, 22);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "Bruttobeitrag pro Monat";
            // 
            // neBeitragProMonat
            // 
            appearance4.TextTrimming = TextTrimming.None;
            this.neBeitragProMonat.Appearance = appearance4;
            this.neBeitragProMonat.AutoSize = false;
            this.neBeitragProMonat.Location = new Point(291, 0);
            this.neBeitragProMonat.Name = "neBeitragProMonat";
            this.neBeitragProMonat.PromptChar = ' ';
            this.neBeitragProMonat.Size = new Size(170, 22);
            this.neBeitragProMonat.TabIndex = 1;
            this.neBeitragProMonat.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neBeitragProMonat.Validated += new EventHandler(this.neBeitragProMonat_Validated);
            // 
            // pnlArbeitgeberzuschuss
            // 
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnInfoAGZuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnRechnerArbeitgeberfoerderung);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.label2);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.btnArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.ClientArea.Controls.Add(this.neArbeitgeberzuschuss);
            this.pnlArbeitgeberzuschuss.Location = new Point(0, 83);
            this.pnlArbeitgeberzuschuss.Name = "pnlArbeitgeberzuschuss";
            this.pnlArbeitgeberzuschuss.Size = new Size(467, 22);
            this.pnlArbeitgeberzuschuss.TabIndex = 6;
            // 
            // btnInfoAGZuschuss
            // 
            appearance5.BackColor = Color.Red;
            appearance5.ForeColor = Color.Red;
            this.btnInfoAGZuschuss.Appearance = appearance5;
            this.btnInfoAGZuschuss.BackColorInternal = Color.Red;
            this.btnInfoAGZuschuss.ForeColor = Color.Red;
            this.btnInfoAGZuschuss.Location = new Point(234, 0);
            this.btnInfoAGZuschuss.Name = "btnInfoAGZuschuss";
            this.btnInfoAGZuschuss.Size = new Size(22, 22);
            this.btnInfoAGZuschuss.TabIndex = 330;
            this.btnInfoAGZuschuss.TabStop = false;
            this.btnInfoAGZuschuss.Tag = "infoButton";
            this.btnInfoAGZuschuss.Click += new EventHandler(this.btnInfoAGZuschuss_Click);
            // 
            // btnRechnerArbeitgeberfoerderung
            // 
            appearance6.BackColor = Color.Blue;
            appearance6.ForeColor = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Appearance = appearance6;
            this.btnRechnerArbeitgeberfoerderung.BackColorInternal = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.ForeColor = Color.Blue;
            this.btnRechnerArbeitgeberfoerderung.Location = new Point(234, 0);
            this.btnRechnerArbeitgeberfoerderung.Name = "btnRechnerArbeitgeberfoerderung";
            this.btnRechnerArbeitgeberfoerderung.Size = new Size(22, 22);
            this.btnRechnerArbeitgeberfoerderung.TabIndex = 295;
            this.btnRechnerArbeitgeberfoerderung.TabStop = false;
            this.btnRechnerArbeitgeberfoerderung.Tag = "calcButton";
            this.btnRechnerArbeitgeberfoerderung.Click += new EventHandler(this.btnRechnerArbeitgeberfoerderung_Click);
            // 
            // label2
            // 
            this.label2.Location = new Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(253, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "abzgl. Arbeitgeberzuschuss pro Monat";
            // 
            // btnArbeitgeberzuschuss
            // 
            this.btnArbeitgeberzuschuss.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance7.BackColor = Color.Green;
            appearance7.ForeColor = Color.Green;
            this.btnArbeitgeberzuschuss.Appearance = appearance7;
            this.btnArbeitgeberzuschuss.BackColorInternal = Color.Green;
            this.btnArbeitgeberzuschuss.ForeColor = Color.Green;
            this.btnArbeitgeberzuschuss.Location = new Point(262, 0);
            this.btnArbeitgeberzuschuss.Name = "btnArbeitgeberzuschuss";
            this.btnArbeitgeberzuschuss.Size = new Size(22, 22);
            this.btnArbeitgeberzuschuss.TabIndex = 294;
            this.btnArbeitgeberzuschuss.TabStop = false;
            this.btnArbeitgeberzuschuss.Tag = "detailButton";
            this.btnArbeitgeberzuschuss.Click += new EventHandler(this.btnArbeitgeberzuschuss_Click);
            // 
            // neArbeitgeberzuschuss
            // 
            appearance8.BackColor = Color.FromArgb(212, 208, 200);
            appearance8.ForeColor = SystemColors.ControlText;
            appearance8.TextTrimming = TextTrimming.None;
            this.neArbeitgeberzuschuss.Appearance = appearance8;
            this.neArbeitgeberzuschuss.AutoSize = false;
            this.neArbeitgeberzuschuss.BackColor = Color.FromArgb(212, 208, 200);
            this.neArbeitgeberzuschuss.Location = new Point(291, 0);
            this.neArbeitgeberzuschuss.Name = "neArbeitgeberzuschuss";
            this.neArbeitgeberzuschuss.PromptChar = ' ';
            this.neArbeitgeberzuschuss.ReadOnly = true;
            this.neArbeitgeberzuschuss.Size = new Size(170, 22);
            this.neArbeitgeberzuschuss.TabIndex = 2;
            this.neArbeitgeberzuschuss.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neArbeitgeberzuschuss.TabStop = false;
            // 
            // pnlEntgeltumwandlung
            // 
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.label3);
            this.pnlEntgeltumwandlung.ClientArea.Controls.Add(this.neEntgeltumwandlung);
            this.pnlEntgeltumwandlung.Location = new Point(0, 109);
            this.pnlEntgeltumwandlung.Name = "pnlEntgeltumwandlung";
            this.pnlEntgeltumwandlung.Size = new Size(467, 22);
            this.pnlEntgeltumwandlung.TabIndex = 10;
            // 
            // label3
            // 
            this.label3.Location = new Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new Size(281, 22);
            this.label3.TabIndex = 1;
            this.label3.Text = "= Entgeltumwandlung pro Monat";
            // 
            // neEntgeltumwandlung
            // 
            appearance9.BackColor = Color.FromArgb(212, 208, 200);
            appearance9.ForeColor = SystemColors.ControlText;
            appearance9.TextTrimming = TextTrimming.None;
            this.neEntgeltumwandlung.Appearance = appearance9;
            this.neEntgeltumwandlung.AutoSize = false;
            this.neEntgeltumwandlung.BackColor = Color.FromArgb(212, 208, 200);
            this.neEntgeltumwandlung.Location = new Point(291, 0);
            this.neEntgeltumwandlung.Name = "neEntgeltumwandlung";
            this.neEntgeltumwandlung.PromptChar = ' ';
            this.neEntgeltumwandlung.ReadOnly = true;
            this.neEntgeltumwandlung.Size = new Size(170, 22);
            this.neEntgeltumwandlung.TabIndex = 2;
            this.neEntgeltumwandlung.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neEntgeltumwandlung.TabStop = false;
            // 
            // pnlSozialversicherungsersparnis
            // 
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.lblSVErsparnis);
            this.pnlSozialversicherungsersparnis.ClientArea.Controls.Add(this.neSozialversicherungsErsparnis);
            this.pnlSozialversicherungsersparnis.Location = new Point(0, 135);
            this.pnlSozialversicherungsersparnis.Name = "pnlSozialversicherungsersparnis";
            this.pnlSozialversicherungsersparnis.Size = new Size(467, 22);
            this.pnlSozialversicherungsersparnis.TabIndex = 8;
            // 
            // lblSVErsparnis
            // 
            this.lblSVErsparnis.Location = new Point(3, 0);
            this.lblSVErsparnis.Name = "lblSVErsparnis";
            this.lblSVErsparnis.Size = new Size(281, 22);
            this.lblSVErsparnis.TabIndex = 1;
            this.lblSVErsparnis.Text = "abzgl. Sozialversicherungsersparnis pro Monat";
            // 
            // neSozialversicherungsErsparnis
            // 
            appearance10.BackColor = Color.FromArgb(212, 208, 200);
            appearance10.ForeColor = SystemColors.ControlText;
            appearance10.TextTrimming = TextTrimming.None;
            this.neSozialversicherungsErsparnis.Appearance = appearance10;
            this.neSozialversicherungsErsparnis.AutoSize = false;
            this.neSozialversicherungsErsparnis.BackColor = Color.FromArgb(212, 208, 200);
            this.neSozialversicherungsErsparnis.Location = new Point(291, 0);
            this.neSozialversicherungsErsparnis.MaskInput = "{currency:-9.2}";
            this.neSozialversicherungsErsparnis.Name = "neSozialversicherungsErsparnis";
            this.neSozialversicherungsErsparnis.PromptChar = ' ';
            this.neSozialversicherungsErsparnis.ReadOnly = true;
            this.neSozialversicherungsErsparnis.Size = new Size(170, 22);
            this.neSozialversicherungsErsparnis.TabIndex = 2;
            this.neSozialversicherungsErsparnis.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neSozialversicherungsErsparnis.TabStop = false;
            // 
            // pnlSteuerersparnis
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.neSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new Point(0, 161);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new Size(467, 22);
            this.pnlSteuerersparnis.TabIndex = 9;
            // 
            // lblSteuerersparnis
            // 
            this.lblSteuerersparnis.Location = new Point(3, 0);
            this.lblSteuerersparnis.Name = "lblSteuerersparnis";
            this.lblSteuerersparnis.Size = new Size(253, 22);
            this.lblSteuerersparnis.TabIndex = 1;
            this.lblSteuerersparnis.Text = "abzgl. Steuerersparnis pro Monat";
            // 
            // neSteuerErsparnis
            // 
            appearance11.BackColor = Color.FromArgb(212, 208, 200);
            appearance11.ForeColor = SystemColors.ControlText;
            appearance11.TextTrimming = TextTrimming.None;
            this.neSteuerErsparnis.Appearance = appearance11;
            this.neSteuerErsparnis.AutoSize = false;
            this.neSteuerErsparnis.BackColor = Color.FromArgb(212, 208, 200);
            this.neSteuerErsparnis.Location = new Point(291, 0);
            this.neSteuerErsparnis.Name = "neSteuerErsparnis";
            this.neSteuerErsparnis.PromptChar = ' ';
            this.neSteuerErsparnis.ReadOnly = true;
            this.neSteuerErsparnis.Size = new Size(170, 22);
            this.neSteuerErsparnis.TabIndex = 2;
            this.neSteuerErsparnis.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neSteuerErsparnis.TabStop = false;
            // 
            // pnlNettobeitrag
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettobeitrag);
            this.pnlNettobeitrag.Location = new Point(0, 187);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new Size(467, 22);
            this.pnlNettobeitrag.TabIndex = 7;
            // 
            // lblNettobeitrag
            // 
            this.lblNettobeitrag.Location = new Point(3, 0);
            this.lblNettobeitrag.Name = "lblNettobeitrag";
            this.lblNettobeitrag.Size = new Size(281, 22);
            this.lblNettobeitrag.TabIndex = 3;
            this.lblNettobeitrag.Text = "= Nettobeitrag pro Monat";
            // 
            // neNettobeitrag
            // 
            appearance12.BackColor = Color.FromArgb(212, 208, 200);
            appearance12.ForeColor = SystemColors.ControlText;
            appearance12.TextTrimming = TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance12;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.BackColor = Color.FromArgb(212, 208, 200);
            this.neNettobeitrag.Location = new Point(291, 0);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new Size(170, 22);
            this.neNettobeitrag.TabIndex = 2;
            this.neNettobeitrag.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neNettobeitrag.TabStop = false;
            this.neNettobeitrag.Validated += new EventHandler(this.neNettobeitrag_Validated);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new Point(6, 382);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new Size(480, 45);
            this.lblHinweis.TabIndex = 8;
            this.lblHinweis.Tag = "labelWarning";
            this.lblHinweis.Text = "label1";
            // 
            // grpOptionen
            // 
            this.grpOptionen.Controls.Add(this.flwpnlOptionen);
            this.grpOptionen.Location = new Point(3, 272);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new Size(495, 106);
            this.grpOptionen.TabIndex = 9;
            this.grpOptionen.Text = "Optionen";
            // 
            // flwpnlOptionen
            // 
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragsdynamik);
            this.flwpnlOptionen.ClientArea.Controls.Add(this.pnlBeitragsDauer);
            this.flwpnlOptionen.Location = new Point(6, 18);
            this.flwpnlOptionen.Margin = new Padding(0);
            this.flwpnlOptionen.Name = "flwpnlOptionen";
            this.flwpnlOptionen.Size = new Size(477, 81);
            this.flwpnlOptionen.TabIndex = 1;
            // 
            // pnlBeitragsdynamik
            // 
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.cbBeitragsDynamik);
            this.pnlBeitragsdynamik.ClientArea.Controls.Add(this.lblBeitragsdynamik);
            this.pnlBeitragsdynamik.Location = new Point(0, 4);
            this.pnlBeitragsdynamik.Name = "pnlBeitragsdynamik";
            this.pnlBeitragsdynamik.Size = new Size(467, 23);
            this.pnlBeitragsdynamik.TabIndex = 3;
            // 
            // cbBeitragsDynamik
            // 
            this.cbBeitragsDynamik.DropDownStyle = DropDownStyle.DropDownList;
            this.cbBeitragsDynamik.Location = new Point(290, 0);
            this.cbBeitragsDynamik.Name = "cbBeitragsDynamik";
            this.cbBeitragsDynamik.Size = new Size(170, 21);
            this.cbBeitragsDynamik.TabIndex = 3;
            this.cbBeitragsDynamik.ValueChanged += new EventHandler(this.cbBeitragsDynamik_SelectedIndexChanged);
            // 
            // lblBeitragsdynamik
            // 
            this.lblBeitragsdynamik.Location = new Point(3, 0);
            this.lblBeitragsdynamik.Name = "lblBeitragsdynamik";
            this.lblBeitragsdynamik.Size = new Size(281, 22);
            this.lblBeitragsdynamik.TabIndex = 5;
            this.lblBeitragsdynamik.Text = "Beitragsdynamik";
            // 
            // pnlBeitragsDauer
            // 
            this.pnlBeitragsDauer.ClientArea.Controls.Add(this.pnlProduktvariante);
            this.pnlBeitragsDauer.ClientArea.Controls.Add(this.pnlBeitragBisJahr);
            this.pnlBeitragsDauer.Location = new Point(0, 31);
            this.pnlBeitragsDauer.Margin = new Padding(3, 0, 3, 3);
            this.pnlBeitragsDauer.Name = "pnlBeitragsDauer";
            this.pnlBeitragsDauer.Size = new Size(474, 50);
            this.pnlBeitragsDauer.TabIndex = 8;
            // 
            // pnlProduktvariante
            // 
            this.pnlProduktvariante.ClientArea.Controls.Add(this.infoBeitragszahlungsdauer);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbBeitragsJahre);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblBeitragBisJahr);
            this.pnlProduktvariante.Location = new Point(0, 25);
            this.pnlProduktvariante.Margin = new Padding(0);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new Size(467, 23);
            this.pnlProduktvariante.TabIndex = 6;
            // 
            // infoBeitragszahlungsdauer
            // 
            appearance13.BackColor = Color.Red;
            appearance13.ForeColor = Color.Red;
            this.infoBeitragszahlungsdauer.Appearance = appearance13;
            this.infoBeitragszahlungsdauer.BackColorInternal = Color.Red;
            this.infoBeitragszahlungsdauer.ForeColor = Color.Red;
            this.infoBeitragszahlungsdauer.Location = new Point(262, 0);
            this.infoBeitragszahlungsdauer.Name = "infoBeitragszahlungsdauer";
            this.infoBeitragszahlungsdauer.Size = new Size(22, 22);
            this.infoBeitragszahlungsdauer.TabIndex = 11;
            this.infoBeitragszahlungsdauer.TabStop = false;
            this.infoBeitragszahlungsdauer.Tag = "infoButton";
            this.infoBeitragszahlungsdauer.Click += new EventHandler(this.infoBeitragszahlungsdauer_Click);
            // 
            // cbBeitragsJahre
            // 
            this.cbBeitragsJahre.DropDownStyle = DropDownStyle.DropDownList;
            this.cbBeitragsJahre.Location = new Point(290, 0);
            this.cbBeitragsJahre.Name = "cbBeitragsJahre";
            this.cbBeitragsJahre.Size = new Size(170, 21);
            this.cbBeitragsJahre.TabIndex = 5;
            this.cbBeitragsJahre.ValueChanged += new EventHandler(this.cbBeitragsJahre_SelectedIndexChanged);
            // 
            // lblBeitragBisJahr
            // 
            this.lblBeitragBisJahr.Location = new Point(3, 0);
            this.lblBeitragBisJahr.Name = "lblBeitragBisJahr";
            this.lblBeitragBisJahr.Size = new Size(253, 23);
            this.lblBeitragBisJahr.TabIndex = 10;
            this.lblBeitragBisJahr.Text = "Beitragszahlungsdauer in Jahren";
            // 
            // pnlBeitragBisJahr
            // 
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerNein);
            this.pnlBeitragBisJahr.ClientArea.Controls.Add(this.rbBeitragDauerKuerzerJa);
            this.pnlBeitragBisJahr.Location = new Point(0, 0);
            this.pnlBeitragBisJahr.Margin = new Padding(0);
            this.pnlBeitragBisJahr.Name = "pnlBeitragBisJahr";
            this.pnlBeitragBisJahr.Size = new Size(467, 22);
            this.pnlBeitragBisJahr.TabIndex = 4;
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new Size(281, 23);
            this.lblProduktvariante.TabIndex = 7;
            this.lblProduktvariante.Text = "Beitragszahlungsdauer abkürzen?";
            // 
            // rbBeitragDauerKuerzerNein
            // 
            this.rbBeitragDauerKuerzerNein.Location = new Point(354, 0);
            this.rbBeitragDauerKuerzerNein.Name = "rbBeitragDauerKuerzerNein";
            this.rbBeitragDauerKuerzerNein.Size = new Size(63, 22);
            this.rbBeitragDauerKuerzerNein.TabIndex = 4;
            this.rbBeitragDauerKuerzerNein.TabStop = true;
            this.rbBeitragDauerKuerzerNein.Text = "nein";
            this.rbBeitragDauerKuerzerNein.CheckedChanged += new EventHandler(this.rbBeitragDauerKuerzerNein_CheckedChanged);
            // 
            // rbBeitragDauerKuerzerJa
            // 
            this.rbBeitragDauerKuerzerJa.Location = new Point(290, 0);
            this.rbBeitragDauerKuerzerJa.Name = "rbBeitragDauerKuerzerJa";
            this.rbBeitragDauerKuerzerJa.Size = new Size(52, 22);
            this.rbBeitragDauerKuerzerJa.TabIndex = 4;
            this.rbBeitragDauerKuerzerJa.TabStop = true;
            this.rbBeitragDauerKuerzerJa.Text = "ja";
            this.rbBeitragDauerKuerzerJa.CheckedChanged += new EventHandler(this.rbBeitragDauerKuerzerJa_CheckedChanged);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flwpnlBeitraege.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flwpnlOptionen.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.HorizontalGap = 0;
            this.ultraFlowLayoutManager2.Orientation = Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // BAVGNB
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.grpOptionen);
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.grpBeitraege);
            this.Name = "BAVGNB";
            this.Size = new Size(500, 442);
            ((ISupportInitialize)(this.grpBeitraege)).EndInit();
            this.grpBeitraege.ResumeLayout(false);
            this.flwpnlBeitraege.ClientArea.ResumeLayout(false);
            this.flwpnlBeitraege.ResumeLayout(false);
            this.pnlMaximalBeitrag.ClientArea.ResumeLayout(false);
            this.pnlMaximalBeitrag.ResumeLayout(false);
            ((ISupportInitialize)(this.neMaximalBeitrag)).EndInit();
            this.pnlBeitragsvorgabe.ClientArea.ResumeLayout(false);
            this.pnlBeitragsvorgabe.ClientArea.PerformLayout();
            this.pnlBeitragsvorgabe.ResumeLayout(false);
            ((ISupportInitialize)(this.cbBeitragsvorgabe)).EndInit();
            ((ISupportInitialize)(this.bindingBeitragsvorgabe)).EndInit();
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((ISupportInitialize)(this.neBeitragProMonat)).EndInit();
            this.pnlArbeitgeberzuschuss.ClientArea.ResumeLayout(false);
            this.pnlArbeitgeberzuschuss.ResumeLayout(false);
            ((ISupportInitialize)(this.neArbeitgeberzuschuss)).EndInit();
            this.pnlEntgeltumwandlung.ClientArea.ResumeLayout(false);
            this.pnlEntgeltumwandlung.ResumeLayout(false);
            ((ISupportInitialize)(this.neEntgeltumwandlung)).EndInit();
            this.pnlSozialversicherungsersparnis.ClientArea.ResumeLayout(false);
            this.pnlSozialversicherungsersparnis.ResumeLayout(false);
            ((ISupportInitialize)(this.neSozialversicherungsErsparnis)).EndInit();
            this.pnlSteuerersparnis.ClientArea.ResumeLayout(false);
            this.pnlSteuerersparnis.ResumeLayout(false);
            ((ISupportInitialize)(this.neSteuerErsparnis)).EndInit();
            this.pnlNettobeitrag.ClientArea.ResumeLayout(false);
            this.pnlNettobeitrag.ResumeLayout(false);
            ((ISupportInitialize)(this.neNettobeitrag)).EndInit();
            ((ISupportInitialize)(this.grpOptionen)).EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.flwpnlOptionen.ClientArea.ResumeLayout(false);
            this.flwpnlOptionen.ResumeLayout(false);
            this.pnlBeitragsdynamik.ClientArea.ResumeLayout(false);
            this.pnlBeitragsdynamik.ClientArea.PerformLayout();
            this.pnlBeitragsdynamik.ResumeLayout(false);
            ((ISupportInitialize)(this.cbBeitragsDynamik)).EndInit();
            this.pnlBeitragsDauer.ClientArea.ResumeLayout(false);
            this.pnlBeitragsDauer.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            ((ISupportInitialize)(this.cbBeitragsJahre)).EndInit();
            this.pnlBeitragBisJahr.ClientArea.ResumeLayout(false);
            this.pnlBeitragBisJahr.ResumeLayout(false);
            ((ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            this.ResumeLayout(false);
        }

    }

}
