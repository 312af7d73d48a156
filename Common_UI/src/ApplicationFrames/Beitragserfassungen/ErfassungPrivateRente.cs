/*
 * Runs a modal WinForms dialog for the premium side of a pension contract. The user picks a
 * product and premium variant and enters regular, single and net amounts, premium growth and an
 * optional shortened payment term, and each entry is pushed into the shared VersorgungswegRente
 * model. After each write, fillGUI reads the model back, so derived amounts such as the gross
 * premium and the tax saving come from the model's own calculation. A protected updating flag
 * separates programmatic refreshes from user edits, and most handlers return at once while it is
 * set. Any input that differs from its value at opening calls resetVorgabeWerte, which clears
 * preset pension and capital targets. OnFormClosing then either rolls everything back or, on OK,
 * tells the user that those targets were cleared.
 */
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using System;
using System.Windows.Forms;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using Common_Base.Config;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.ApplicationFrames.Beitragserfassungen
{
    /// <summary>
    /// Modal dialog that edits the premium settings of a VersorgungswegRente directly on the model.
    /// Every input writes straight into rente and then redraws via fillGUI. The constructor
    /// snapshots the old values so that any close other than OK can restore them.
    /// </summary>
    public class ErfassungPrivateRente : UIDetailmasken
    {
        /// <summary>
        /// The readonly fields from here to oldRenteSteigerung are the snapshot taken in the
        /// constructor. Handlers compare new inputs against them to decide whether targets are
        /// reset, and OnFormClosing writes them back on any close other than OK.
        /// </summary>
        private readonly bool beitragDurchUserGeaendert;
        private readonly decimal beitragsDynamik;
        protected readonly Common_Base_Calc.Types.Enums.Beitragsvariante beitragsvariante;
        private readonly Common_Base_Calc.Types.Enums.Beitragsvorgabe? beitragsvorgabe;
        private readonly int beitragsZahlungsdauer;
        private readonly bool beitragsZahlungsdauerKuerzen;
        private readonly decimal einmalbeitrag;
        private readonly decimal nettobeitrag;
        /// <summary>
        /// The initializer is always overwritten by the constructor. The value selects whether
        /// amounts are shown per month or per year.
        /// </summary>
        private readonly bool monatswerte = true;
        /// <summary>
        /// produktVariante and beitragsvariante are protected, so subclasses can read the values at
        /// opening as well.
        /// </summary>
        protected readonly ProduktVariante? produktVariante;
        protected readonly VersorgungswegRente rente;
        private readonly bool showProduktvariante;
        private readonly decimal sparleistung;
        /// <summary>
        /// The opening targets: pension, capital, their two adjust flags and the pension increase.
        /// A cancel passes them back together through setValuesVorgabeWerte.
        /// </summary>
        private readonly decimal oldKapital;
        private readonly bool oldKapitalAnpassen;
        private readonly decimal oldRente;
        private readonly bool oldRenteAnpassen;
        private readonly decimal oldRenteSteigerung;
        /// <summary>
        /// In this class updating is set only inside fillGUI. It is protected so a subclass can use
        /// the same guard.
        /// </summary>
        protected bool updating;
        /// <summary>
        /// Becomes true the first time resetVorgabeWerte actually clears targets and is never set
        /// back to false here. OnFormClosing reads it only on OK.
        /// </summary>
        private bool vorgabeWerteReset;

        /// <summary>
        /// Owns the two binding sources and the flow layout manager, which Dispose releases.
        /// </summary>
        private System.ComponentModel.IContainer components;
        protected UltraComboEditor cbProduktVariante;
        private UltraPanel pnlProduktvariante;
        private UltraGroupBox groupBox1;
        private UltraPanel pnlBeitragsvariante;
        protected UltraComboEditor cbBeitragsvariante;
        private UltraLabel label2;
        protected UltraLabel lblProduktvariante;
        private UltraGroupBox grpOptionen;
        private UltraPanel pnlZahlungsdauer;
        private UltraComboEditor cbBeitragsZahlungsdauer;
        private UltraLabel label5;
        private UltraPanel pnlZahlungsDauerAbkuerzen;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenJA;
        private UltraLabel label4;
        private UltraPanel pnlDynamik;
        private PercentageInput neBeitragsDynamik;
        private UltraLabel label3;
        private UltraGroupBox grpBeitrag;
        private UltraPanel flowLayoutPanel1;
        private UltraPanel pnlBeitragProMonat;
        private UltraLabel lblBeitragProMonat;
        private CurrencyInput neSparleistung;
        private UltraPanel pnlEinmalbeitrag;
        private UltraLabel lblEinmalbeitrag;
        private CurrencyInput neEinmalbeitrag;
        private UltraPanel pnlGesamt;
        private UltraLabel lblGesamtbeitrag;
        private CurrencyInput naGesamtErstesJahr;
        protected UltraPanel pnlSteuerersparnis;
        private UltraLabel lblSteuerersparnis;
        private CurrencyInput naSteuerErsparnis;
        private UltraPanel pnlNettobeitrag;
        private UltraLabel lblNettobeitrag;
        private CurrencyInput neNettobeitrag;
        /// <summary>
        /// Both binding sources are filled with enum/text pairs in the constructor. The combos use
        /// Key as their value and Value as the shown text.
        /// </summary>
        private BindingSource bindingProduktvariante;
        private BindingSource bindingBeitragsvariante;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// All snapshot fields must be read from rente before any handler can run. fillGUI comes
        /// last because it needs both combo bindings filled to show the current selection.
        /// </summary>
        public ErfassungPrivateRente(VersorgungswegRente rente1, bool isProduktVarianteAenderbar1, bool monatswerte1, bool showProduktvariante1)
        {
            // InitializeComponent must run first, because every control and binding source used
            // below is created there.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            // The title comes from the model's default product name and replaces the fixed text
            // set by the designer.
            lblTitel.Text = rente1.getProduktDefaultName();
            rente = rente1;
            monatswerte = monatswerte1;
            this.showProduktvariante = showProduktvariante1;
            this.sparleistung = rente.getSparleistungAktuellesJahr();
            this.einmalbeitrag = rente.getEinmalBeitrag();
            this.beitragsDynamik = rente.getBeitragsDynamik();
            this.nettobeitrag = rente.getNettobeitrag();
            // The original flag is read before it is forced to true on the next line, so a cancel
            // can restore the real value.
            this.beitragDurchUserGeaendert = rente.isBeitragDurchUserGeaendert();

            // Temporär auf true setzen
            rente.setBeitragDurchUserGeaendert(true);

            this.beitragsvorgabe = rente.getBeitragsvorgabe();
            this.beitragsZahlungsdauer = rente.getBeitragsZahlungsdauerVI();
            this.produktVariante = rente.getProduktVariante();
            this.beitragsvariante = rente.getBeitragsvariante();
            this.beitragsZahlungsdauerKuerzen = rente.isBeitragsZahlungsdauerKuerzenVI();

            // Vorgabe-Werte zwischenspeichern
            this.oldRente = rente.getBruttorenteEingegebenEdit();
            this.oldKapital = rente.getKapitalwertRentenBeginnjahrBekanntEdit();
            this.oldRenteAnpassen = rente.isRenteAnpassen();
            this.oldKapitalAnpassen = rente.isKapitalAnpassen();
            this.oldRenteSteigerung = rente.getRentensteigerung();

            // Produktauswahl
            foreach (var kv in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Common_Base_Calc.Types.Enums.Beitragsvariante)))
                bindingBeitragsvariante.Add(kv);

            foreach (var kv in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Common_Base_Calc.Types.Enums.ProduktVariante)))
                bindingProduktvariante.Add(kv);

            // The product combo is always visible but editable only when the caller allows it.
            // Whether its whole row shows is decided later in OnLoad.
            cbProduktVariante.Visible = true;
            cbProduktVariante.Enabled = isProduktVarianteAenderbar1;
            fillGUI();
        }

        /// <summary>
        /// The model keeps premiums per year. This factor converts between the model and the
        /// display: 12 when monthly values are shown, 1 otherwise. It is hidden from designer
        /// serialization so the designer never tries to persist it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility
                  (System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        private int MonatswerteFaktor
        {
            get
            {
                var returnValue = 1;
                if (this.monatswerte)
                {
                    returnValue = 12;
                }
                return returnValue;
            }
        }

        /// <summary>
        /// Pulls every shown value, label, read-only state and enabled state from rente. This makes
        /// it the one place that brings the form in line with the model, and each handler calls it
        /// after writing.
        /// </summary>
        private void fillGUI()
        {
            // Setting the combo values and radio buttons below raises ValueChanged and
            // CheckedChanged. Every handler checks updating and returns early, so a refresh never
            // writes back into rente or recurses into fillGUI.
            if (updating)
            {
                return;
            }

            updating = true;

            // Setting Value selects the entry whose Key equals the enum. The ValueChanged this
            // raises reaches the combo handlers, which return because updating is set.
            cbProduktVariante.Value = rente.getProduktVariante();
            cbBeitragsvariante.Value = rente.getBeitragsvariante();

            // beitragFaktor scales the model's gross and net premium for display. With a single
            // premium plus regular payments it is 1 for monthly display and 12 for yearly, so a
            // model value of 100 shows as 1,200 per year. The other two variants always use 12,
            // and their labels say "im ersten Jahr".
            int beitragFaktor = 1;

            // The label for the regular premium depends only on the display unit, not on the
            // variant.
            lblBeitragProMonat.Text = this.monatswerte
                ? "laufender Beitrag pro Monat" 
                : "laufender Beitrag pro Jahr";

            // Each variant decides which amount fields are editable and which label wording is
            // used. A variant not listed keeps beitragFaktor at 1 and leaves labels and read-only
            // states as they were.
            switch (rente.getBeitragsvariante())
            {
                case (Common_Base_Calc.Types.Enums.Beitragsvariante.EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG):
                    {
                        // Here only the regular premium can be edited, and the single premium
                        // field is locked.
                        neSparleistung.ReadOnly = false;
                        neEinmalbeitrag.ReadOnly = true;

                        if (! this.monatswerte)
                        {
                            beitragFaktor = 12;
                        }

                        lblGesamtbeitrag.Text = this.monatswerte
                            ? "= Bruttobeitrag pro Monat"
                            : "= Bruttobeitrag pro Jahr";
                        lblSteuerersparnis.Text = this.monatswerte
                            ? "abzgl. Steuerersparnis pro Monat"
                            : "abzgl. Steuerersparnis pro Jahr";
                        lblNettobeitrag.Text = this.monatswerte
                            ? "= Nettobeitrag pro Monat"
                            : "= Nettobeitrag pro Jahr";
                        break;
                    }
                case (Common_Base_Calc.Types.Enums.Beitragsvariante.NUR_EINMALBEITRAG):
                    {
                        beitragFaktor = 12;
                        lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                        lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                        lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                        // Here only the single premium can be edited, and the regular premium
                        // field is locked.
                        neSparleistung.ReadOnly = true;
                        neEinmalbeitrag.ReadOnly = false;
                        break;
                    }
                case (Common_Base_Calc.Types.Enums.Beitragsvariante.LAUFENDE_ZUAHLUNG_UND_ZZGL_EINMALBEITRAG):
                    {
                        beitragFaktor = 12;
                        lblGesamtbeitrag.Text = "= Gesamtbeitrag im ersten Jahr";
                        lblSteuerersparnis.Text = "abzgl. Steuerersparnis im ersten Jahr";
                        lblNettobeitrag.Text = "= Nettobeitrag im ersten Jahr";
                        // Both amounts can be edited in this variant.
                        neSparleistung.ReadOnly = false;
                        neEinmalbeitrag.ReadOnly = false;
                        break;
                    }
                default:
                {
                    break;
                }
            }

            // The savings amount is stored per year, so with monthly display 1,200 shows as 100.
            // The tax saving is divided the same way.
            neSparleistung.Value = rente.getSparleistungAktuellesJahr()/ MonatswerteFaktor;
            // The single premium is shown unscaled in both monthly and yearly display.
            neEinmalbeitrag.Value = rente.getEinmalBeitrag();
            // Gross and net premium are scaled by beitragFaktor rather than MonatswerteFaktor.
            // They therefore follow the variant rules above and not only the display unit.
            naGesamtErstesJahr.Value = rente.getBruttobeitrag() * beitragFaktor;
            naSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphase() / this.MonatswerteFaktor;
            neNettobeitrag.Value = rente.getNettobeitrag() * beitragFaktor;
            // Growth is shown exactly as stored.
            neBeitragsDynamik.Value = rente.getBeitragsDynamik();

            // Both radios are set explicitly. The "ja" handler fires here but returns because
            // updating is set.
            rdbBeitragsZahlungsdauerKuerzenJA.Checked = rente.isBeitragsZahlungsdauerKuerzenVI();
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !rente.isBeitragsZahlungsdauerKuerzenVI();
            // The list is rebuilt on every refresh because the number of savings years depends on
            // the insurance start and the pension start year.
            cbBeitragsZahlungsdauer.Items.Clear();

            // Term choices exist only while shortening is on. Otherwise the combo stays empty,
            // since it was cleared above, and disabled.
            if (rente.isBeitragsZahlungsdauerKuerzenVI())
            {
                // The length of the savings phase is computed from the insurance start, the
                // pension start year and the configured savings-year setting, with yearly
                // payments.
                IInputZeitdaten inputZeitdaten = new InputZeitdaten(
                    rente.getVersicherungsbeginnVI(),
                    rente.getRentenbeginnJahr(),   
                    ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                    Common_Base_Calc.Types.Enums.Zahlungsweise.JAEHRLICH);
                var zeitdatenService = new ZeitdatenService(inputZeitdaten);

                IOutputZeitdaten outputZeitdaten = zeitdatenService.getOutputZeitdaten();
                                
                cbBeitragsZahlungsdauer.Enabled = true;

                var i = 1;
                // The offered terms run from 1 up to the number of savings years, so 25 savings
                // years give the choices 1 to 25. If the phase has no years, the list stays empty.
                while(i <= outputZeitdaten.getAnzahlJahreAnsparphase())
                {
                    // The items are ints, which lets the term handler cast Value straight to int.
                    cbBeitragsZahlungsdauer.Items.Add(i);
                    i++;
                }
                
                // The selection is made only after the items exist, and it takes the model's
                // current term, not the snapshot.
                cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauerVI();
            }
            else
            {
                cbBeitragsZahlungsdauer.Enabled = false;
            }
            
            // The options (premium growth and term) apply only when there are regular payments, so
            // with a single premium only they are disabled.
            if (rente.getBeitragsvariante() == Common_Base_Calc.Types.Enums.Beitragsvariante.NUR_EINMALBEITRAG)
            {
                grpOptionen.Enabled = false;
            }
            else
            {
                grpOptionen.Enabled = true;
            }

            // Read-only fields are dropped from the tab order so that tabbing only stops on
            // editable amounts.
            neSparleistung.TabStop = (!neSparleistung.ReadOnly);
            // neNettobeitrag is read-only from the designer and nothing in this class changes
            // that, so it normally has no tab stop.
            neNettobeitrag.TabStop = (!neNettobeitrag.ReadOnly);
            neEinmalbeitrag.TabStop = (!neEinmalbeitrag.ReadOnly);

            updating = false;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult must be set before Close, so that OnFormClosing sees OK and keeps the
            // edits.
            DialogResult = DialogResult.OK;
            Close();
        }
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // With Cancel, OnFormClosing restores the snapshot into rente.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        protected override void OnLoad(EventArgs e)
        {
            // base.OnLoad runs first. Then the product row is shown or hidden according to the
            // flag passed to the constructor.
            base.OnLoad(e);
            pnlProduktvariante.Visible = showProduktvariante;

            if (! showProduktvariante)
            {
                // With the product variant panel hidden, the premium variant panel moves up into
                // the spot that panel held at (5, 20), which avoids an empty row.
                pnlBeitragsvariante.Location = new System.Drawing.Point(5, 20); 
            }
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Every close except OK restores the snapshot, including the window's close button and
            // Escape. Without this, rente would keep the half-edited values, because all handlers
            // write directly into it.
            if (this.DialogResult != DialogResult.OK)
            {
                // Die Werte, die verändert wurden, werden zurückgesetzt
                rente.setBeitragsZahlungsdauerVI(beitragsZahlungsdauer);
                rente.setBeitragsZahlungsdauerKuerzenVI(beitragsZahlungsdauerKuerzen);
                // The opening targets go back through the same setter that resetVorgabeWerte uses
                // to clear them.
                rente.setValuesVorgabeWerte(oldRente, oldKapital, oldRenteAnpassen, oldKapitalAnpassen, oldRenteSteigerung, Common_Base_Calc.Types.Enums.VIPA.OHNE_VIPA);
                // sparleistung is the yearly value read in the constructor, so it needs no unit
                // conversion before being stored again.
                rente.setValues(true, beitragsvorgabe, sparleistung, beitragsDynamik, produktVariante, true);
                // Restores the flag that the constructor forced to true.
                rente.setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
                rente.setEinmalBeitrag(einmalbeitrag);
                // The premium variant is written back last among these setters, after the amounts
                // and the product variant.
                rente.setBeitragsvariante(beitragsvariante);
                if (beitragsvorgabe == Common_Base_Calc.Types.Enums.Beitragsvorgabe.NETTO_BEITRAG && beitragsvorgabe != null)
                {
                    // Der Nettobeitrag ist hier noch pro Monat hinterlegt, muss deswegen mit 12 multipliziert werden
                    rente.setNettobeitragVI(nettobeitrag * 12);
                }
            }
            else if (vorgabeWerteReset)
            {
                // The notice appears only when the user confirms and resetVorgabeWerte actually
                // cleared targets during this session.
                new CustomMessageBox("Ihre erfasste Ablaufleistung bzw. Rente wurde zurückgesetzt.", "Hinweis").ShowDialog();
            }

            // base.OnFormClosing runs after the restore, so FormClosing subscribers see the model
            // in its final state.
            base.OnFormClosing(e);
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event in InitializeComponent, despite the handler's
        /// name.
        /// </summary>
        private void cbBeitragsvariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The comparison is against the variant at opening, not the previous selection.
            // Switching away and back therefore counts as unchanged, though targets already
            // cleared stay cleared.
            if (beitragsvariante != (Common_Base_Calc.Types.Enums.Beitragsvariante) cbBeitragsvariante.Value)
            {
                resetVorgabeWerte();
            }

            // setValues receives the selected product and premium variant, with the amounts passed
            // as 0 and the flags as false. fillGUI then shows whatever the model derives from
            // that.
            rente.setValues(((ProduktVariante) cbProduktVariante.Value), 0, 0,
                (Common_Base_Calc.Types.Enums.Beitragsvariante) cbBeitragsvariante.Value, false, 0, false);
            fillGUI();
        }

        private void cbProduktVariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The selection is compared with the product variant at opening, so returning to it
            // skips the reset.
            var temp = (ProduktVariante) cbProduktVariante.Value;
            if (this.produktVariante != temp)
            {
                resetVorgabeWerte();
            }
            // The new product variant is written before the refresh, so fillGUI shows the amounts
            // for it.
            rente.setProduktVariante(temp);
            fillGUI();
        }

        /// <summary>
        /// This clears the preset pension and capital targets, but only if one of them was active
        /// when the dialog opened. vorgabeWerteReset records that it happened so that OK can show
        /// the notice. Calling it again is harmless.
        /// </summary>
        private void resetVorgabeWerte()
        {
            if (oldKapitalAnpassen || oldRenteAnpassen)
            {
                this.vorgabeWerteReset = true;
                rente.setValuesVorgabeWerte(0, 0, false, false, 0, Common_Base_Calc.Types.Enums.VIPA.OHNE_VIPA);
            }
        }

        /// <summary>
        /// Any change from the opening amount clears the preset targets before the new amount is
        /// stored.
        /// </summary>
        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // input is in display units, so the snapshot is divided into the same units first. For
            // example, a stored 1,200 and a monthly input of 100 count as unchanged.
            decimal input = neSparleistung.Value;
            if (this.sparleistung / this.MonatswerteFaktor != input)
            {
                resetVorgabeWerte();
            }
            
            // Prüfung ob Höchstbeitrag
            if (rente.isHatMaximaleSparleistung() && input > (rente.getMaximaleSparleistung() / this.MonatswerteFaktor))
            {
                // The cap is shown in display units, so a yearly maximum of 2,400 appears as 200
                // per month. The model still receives the yearly maximum unchanged.
                new CustomMessageBox(string.Format("Der eingegebene Beitrag übersteigt den Höchstbeitrag von {0:C2}.", (rente.getMaximaleSparleistung() / this.MonatswerteFaktor)), "Hinweis").ShowDialog();
                rente.setSparleistungAktuellesJahr(rente.getMaximaleSparleistung());
            }
            else
            {
                // The value is converted back to yearly units, so an input of 150 per month is
                // stored as 1,800.
                rente.setSparleistungAktuellesJahr(input * this.MonatswerteFaktor);
            }
            // The refresh replaces the typed amount with the stored one, capped when the check
            // above applied.
            fillGUI();
        }

        private void neEinmalbeitrag_Validated(object sender, EventArgs e)
        {
            // The single premium is compared and stored without any unit conversion, since it is
            // never scaled for display.
            decimal input = neEinmalbeitrag.Value;
            if (this.einmalbeitrag != input)
            {
                resetVorgabeWerte();
            }

            rente.setEinmalBeitrag(neEinmalbeitrag.Value);
            fillGUI();
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }
            // The net premium field is read-only except where another part of the dialog enables
            // it. A read-only field must not overwrite the model.
            if (neNettobeitrag.ReadOnly)
            {
                return;
            }

            // The comparison and storage use model units, so 100 per month is 1,200. The net
            // amount snapshot is compared in those same units.
            decimal input = neNettobeitrag.Value * this.MonatswerteFaktor;

            if (nettobeitrag != input)
            {
                resetVorgabeWerte();
                // The flag is set again here, even though the constructor already set it, to mark
                // that the premium came from the user.
                rente.setBeitragDurchUserGeaendert(true);
            }

            // input is already in model units, so it is stored without further scaling.
            rente.setNettobeitragVI(input);
            fillGUI();
        }

        private void neBeitragsDynamik_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            decimal input = (decimal) neBeitragsDynamik.Value;
            // The reset decision uses the raw input, before clamping. An out-of-range entry
            // therefore still clears targets whenever it differs from the opening growth.
            if (beitragsDynamik != input)
            {
                resetVorgabeWerte();
            }

            // Premium growth is kept between 0 and 0.2, where 0.2 is 20%. A negative input is
            // stored as 0, and 0.25 is stored as 0.2 with a notice.
            if (input < 0)
            {
                rente.setBeitragsDynamik(0);
            }
            else
            {
                if (input > (decimal) 0.2)
                {
                    new CustomMessageBox("Die Beitragsdynamik darf 20% nicht übersteigen.", "Hinweis").ShowDialog();
                    // The notice is shown first, then the maximum is stored in place of the input.
                    rente.setBeitragsDynamik((decimal) 0.2);
                }
                else
                {
                    rente.setBeitragsDynamik(input);
                }
            }
            // The refresh shows the clamped value, replacing what was typed.
            fillGUI();
        }

        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // Only the "ja" button is wired. Both buttons share a panel, so choosing "nein"
            // unchecks "ja" and raises this same handler.
            rente.setBeitragsZahlungsdauerKuerzenVI(rdbBeitragsZahlungsdauerKuerzenJA.Checked);
            // The refresh rebuilds the term list or disables it, depending on the new flag.
            fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // Just like the variants, the term is compared with the value at opening to decide
            // whether the preset targets get cleared.
            if (this.beitragsZahlungsdauer != (int)this.cbBeitragsZahlungsdauer.Value)
            {
                // Clearing happens before the new term is stored, the same order used by the other
                // handlers.
                this.resetVorgabeWerte();
            }

            // The combo holds int items, so its Value casts directly to the term in years.
            rente.setBeitragsZahlungsdauerVI((int) this.cbBeitragsZahlungsdauer.Value);
            fillGUI();
        }

        protected override void Dispose(bool disposing)
        {
            // components owns the binding sources and the flow layout manager. The controls
            // themselves are released by the base form's Dispose.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer-generated layout. It creates the controls, binds both variant combos to their
        /// binding sources and wires the handlers, with layout suspended while properties are set
        /// and resumed at the end.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            PercentageDataFilter percentageDataFilter1 = new PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.lblProduktvariante = new UltraLabel();
            this.pnlProduktvariante = new UltraPanel();
            this.cbProduktVariante = new UltraComboEditor();
            this.bindingProduktvariante = new BindingSource(this.components);
            this.groupBox1 = new UltraGroupBox();
            this.pnlBeitragsvariante = new UltraPanel();
            this.cbBeitragsvariante = new UltraComboEditor();
            this.bindingBeitragsvariante = new BindingSource(this.components);
            this.label2 = new UltraLabel();
            this.grpOptionen = new UltraGroupBox();
            this.pnlZahlungsdauer = new UltraPanel();
            this.cbBeitragsZahlungsdauer = new UltraComboEditor();
            this.label5 = new UltraLabel();
            this.pnlZahlungsDauerAbkuerzen = new UltraPanel();
            this.rdbBeitragsZahlungsdauerKuerzenNEIN = new RadioButton();
            this.rdbBeitragsZahlungsdauerKuerzenJA = new RadioButton();
            this.label4 = new UltraLabel();
            this.pnlDynamik = new UltraPanel();
            this.neBeitragsDynamik = new PercentageInput();
            this.label3 = new UltraLabel();
            this.grpBeitrag = new UltraGroupBox();
            this.flowLayoutPanel1 = new UltraPanel();
            this.pnlBeitragProMonat = new UltraPanel();
            this.lblBeitragProMonat = new UltraLabel();
            this.neSparleistung = new CurrencyInput();
            this.pnlEinmalbeitrag = new UltraPanel();
            this.lblEinmalbeitrag = new UltraLabel();
            this.neEinmalbeitrag = new CurrencyInput();
            this.pnlGesamt = new UltraPanel();
            this.lblGesamtbeitrag = new UltraLabel();
            this.naGesamtErstesJahr = new CurrencyInput();
            this.pnlSteuerersparnis = new UltraPanel();
            this.lblSteuerersparnis = new UltraLabel();
            this.naSteuerErsparnis = new CurrencyInput();
            this.pnlNettobeitrag = new UltraPanel();
            this.lblNettobeitrag = new UltraLabel();
            this.neNettobeitrag = new CurrencyInput();
            this.ultraFlowLayoutManager1 = new UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlProduktvariante.ClientArea.SuspendLayout();
            this.pnlProduktvariante.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktVariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlBeitragsvariante.ClientArea.SuspendLayout();
            this.pnlBeitragsvariante.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).BeginInit();
            this.grpOptionen.SuspendLayout();
            this.pnlZahlungsdauer.ClientArea.SuspendLayout();
            this.pnlZahlungsdauer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).BeginInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.SuspendLayout();
            this.pnlZahlungsDauerAbkuerzen.SuspendLayout();
            this.pnlDynamik.ClientArea.SuspendLayout();
            this.pnlDynamik.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsDynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).BeginInit();
            this.grpBeitrag.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlBeitragProMonat.ClientArea.SuspendLayout();
            this.pnlBeitragProMonat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).BeginInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(502, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(58, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Basisrente";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(267, 395);
            this.btnAbbrechen.TabIndex = 21;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(141, 395);
            this.btnOk.TabIndex = 20;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(281, 23);
            this.lblProduktvariante.TabIndex = 1;
            this.lblProduktvariante.Text = "Produktvariante";
            // 
            // pnlProduktvariante
            // 
            this.pnlProduktvariante.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlProduktvariante.ClientArea.Controls.Add(this.cbProduktVariante);
            this.pnlProduktvariante.Location = new System.Drawing.Point(5, 20);
            this.pnlProduktvariante.Name = "pnlProduktvariante";
            this.pnlProduktvariante.Size = new System.Drawing.Size(467, 23);
            this.pnlProduktvariante.TabIndex = 0;
            // 
            // cbProduktVariante
            // 
            this.cbProduktVariante.DataSource = this.bindingProduktvariante;
            this.cbProduktVariante.DisplayMember = "Value";
            this.cbProduktVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbProduktVariante.Location = new System.Drawing.Point(292, 0);
            this.cbProduktVariante.Name = "cbProduktVariante";
            this.cbProduktVariante.Size = new System.Drawing.Size(170, 21);
            this.cbProduktVariante.TabIndex = 0;
            this.cbProduktVariante.ValueMember = "Key";
            this.cbProduktVariante.ValueChanged += new System.EventHandler(this.cbProduktVariante_SelectedIndexChanged);
            // 
            // bindingProduktvariante
            // 
            this.bindingProduktvariante.DataSource = typeof(KeyValuePairJN<System.Enum, string>);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlBeitragsvariante);
            this.groupBox1.Controls.Add(this.pnlProduktvariante);
            this.groupBox1.Location = new System.Drawing.Point(11, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(480, 79);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.Text = "Produktauswahl";
            // 
            // pnlBeitragsvariante
            // 
            this.pnlBeitragsvariante.ClientArea.Controls.Add(this.cbBeitragsvariante);
            this.pnlBeitragsvariante.ClientArea.Controls.Add(this.label2);
            this.pnlBeitragsvariante.Location = new System.Drawing.Point(5, 46);
            this.pnlBeitragsvariante.Name = "pnlBeitragsvariante";
            this.pnlBeitragsvariante.Size = new System.Drawing.Size(467, 23);
            this.pnlBeitragsvariante.TabIndex = 1;
            // 
            // cbBeitragsvariante
            // 
            this.cbBeitragsvariante.DataSource = this.bindingBeitragsvariante;
            this.cbBeitragsvariante.DisplayMember = "Value";
            this.cbBeitragsvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsvariante.Location = new System.Drawing.Point(292, 0);
            this.cbBeitragsvariante.Name = "cbBeitragsvariante";
            this.cbBeitragsvariante.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsvariante.TabIndex = 1;
            this.cbBeitragsvariante.ValueMember = "Key";
            this.cbBeitragsvariante.ValueChanged += new System.EventHandler(this.cbBeitragsvariante_SelectedIndexChanged);
            // 
            // bindingBeitragsvariante
            // 
            this.bindingBeitragsvariante.DataSource = typeof(KeyValuePairJN<System.Enum, string>);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(281, 22);
            this.label2.TabIndex = 1;
            this.label2.Text = "Beitragsvariante";
            // 
            // grpOptionen
            // 
            this.grpOptionen.Controls.Add(this.pnlZahlungsdauer);
            this.grpOptionen.Controls.Add(this.pnlZahlungsDauerAbkuerzen);
            this.grpOptionen.Controls.Add(this.pnlDynamik);
            this.grpOptionen.Location = new System.Drawing.Point(11, 282);
            this.grpOptionen.Name = "grpOptionen";
            this.grpOptionen.Size = new System.Drawing.Size(480, 104);
            this.grpOptionen.TabIndex = 3;
            this.grpOptionen.Text = "Optionen";
            // 
            // pnlZahlungsdauer
            // 
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.cbBeitragsZahlungsdauer);
            this.pnlZahlungsdauer.ClientArea.Controls.Add(this.label5);
            this.pnlZahlungsdauer.Location = new System.Drawing.Point(6, 71);
            this.pnlZahlungsdauer.Margin = new Padding(0, 0, 0, 4);
            this.pnlZahlungsdauer.Name = "pnlZahlungsdauer";
            this.pnlZahlungsdauer.Size = new System.Drawing.Size(467, 23);
            this.pnlZahlungsdauer.TabIndex = 6;
            // 
            // cbBeitragsZahlungsdauer
            // 
            this.cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(291, 0);
            this.cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(170, 21);
            this.cbBeitragsZahlungsdauer.TabIndex = 8;
            this.cbBeitragsZahlungsdauer.ValueChanged += new System.EventHandler(this.cbBeitragsZahlungsdauer_SelectedIndexChanged);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(281, 22);
            this.label5.TabIndex = 3;
            this.label5.Text = "Beitragszahlungsdauer in Jahren";
            // 
            // pnlZahlungsDauerAbkuerzen
            // 
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenNEIN);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.rdbBeitragsZahlungsdauerKuerzenJA);
            this.pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(this.label4);
            this.pnlZahlungsDauerAbkuerzen.Location = new System.Drawing.Point(6, 45);
            this.pnlZahlungsDauerAbkuerzen.Margin = new Padding(0, 0, 0, 4);
            this.pnlZahlungsDauerAbkuerzen.Name = "pnlZahlungsDauerAbkuerzen";
            this.pnlZahlungsDauerAbkuerzen.Size = new System.Drawing.Size(467, 23);
            this.pnlZahlungsDauerAbkuerzen.TabIndex = 5;
            // 
            // rdbBeitragsZahlungsdauerKuerzenNEIN
            // 
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new System.Drawing.Point(356, 0);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Name = "rdbBeitragsZahlungsdauerKuerzenNEIN";
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabIndex = 7;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.TabStop = true;
            this.rdbBeitragsZahlungsdauerKuerzenNEIN.Text = "nein";
            // 
            // rdbBeitragsZahlungsdauerKuerzenJA
            // 
            this.rdbBeitragsZahlungsdauerKuerzenJA.Location = new System.Drawing.Point(290, 0);
            this.rdbBeitragsZahlungsdauerKuerzenJA.Name = "rdbBeitragsZahlungsdauerKuerzenJA";
            this.rdbBeitragsZahlungsdauerKuerzenJA.Size = new System.Drawing.Size(50, 22);
            this.rdbBeitragsZahlungsdauerKuerzenJA.TabIndex = 6;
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
            this.pnlDynamik.ClientArea.Controls.Add(this.neBeitragsDynamik);
            this.pnlDynamik.ClientArea.Controls.Add(this.label3);
            this.pnlDynamik.Location = new System.Drawing.Point(6, 19);
            this.pnlDynamik.Margin = new Padding(0, 0, 0, 4);
            this.pnlDynamik.Name = "pnlDynamik";
            this.pnlDynamik.Size = new System.Drawing.Size(467, 23);
            this.pnlDynamik.TabIndex = 4;
            // 
            // neBeitragsDynamik
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragsDynamik.Appearance = appearance1;
            this.neBeitragsDynamik.AutoSize = false;
            this.neBeitragsDynamik.DataFilter = percentageDataFilter1;
            this.neBeitragsDynamik.Location = new System.Drawing.Point(291, 0);
            this.neBeitragsDynamik.Margin = new Padding(0);
            this.neBeitragsDynamik.MaskInput = "nnn.nn\\%";
            this.neBeitragsDynamik.MaxValue = 100;
            this.neBeitragsDynamik.Name = "neBeitragsDynamik";
            this.neBeitragsDynamik.NumericType = NumericType.Decimal;
            this.neBeitragsDynamik.PromptChar = ' ';
            this.neBeitragsDynamik.Size = new System.Drawing.Size(170, 22);
            this.neBeitragsDynamik.TabIndex = 0;
            this.neBeitragsDynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neBeitragsDynamik.Validated += new System.EventHandler(this.neBeitragsDynamik_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(281, 22);
            this.label3.TabIndex = 3;
            this.label3.Text = "Beitragsdynamik";
            // 
            // grpBeitrag
            // 
            this.grpBeitrag.Controls.Add(this.flowLayoutPanel1);
            this.grpBeitrag.Location = new System.Drawing.Point(11, 123);
            this.grpBeitrag.Name = "grpBeitrag";
            this.grpBeitrag.Size = new System.Drawing.Size(480, 154);
            this.grpBeitrag.TabIndex = 2;
            this.grpBeitrag.Text = "Beitrag im ersten Sparjahr";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBeitragProMonat);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlEinmalbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlGesamt);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSteuerersparnis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlNettobeitrag);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(6, 17);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(469, 131);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // pnlBeitragProMonat
            // 
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.lblBeitragProMonat);
            this.pnlBeitragProMonat.ClientArea.Controls.Add(this.neSparleistung);
            this.pnlBeitragProMonat.Location = new System.Drawing.Point(1, 4);
            this.pnlBeitragProMonat.Margin = new Padding(0, 0, 0, 4);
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
            this.lblBeitragProMonat.Text = "laufender Beitrag pro Monat";
            // 
            // neSparleistung
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparleistung.Appearance = appearance2;
            this.neSparleistung.AutoSize = false;
            this.neSparleistung.Location = new System.Drawing.Point(291, 0);
            this.neSparleistung.Name = "neSparleistung";
            this.neSparleistung.PromptChar = ' ';
            this.neSparleistung.Size = new System.Drawing.Size(170, 22);
            this.neSparleistung.TabIndex = 2;
            this.neSparleistung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neSparleistung.Validated += new System.EventHandler(this.neBeitragProMonat_Validated);
            // 
            // pnlEinmalbeitrag
            // 
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.lblEinmalbeitrag);
            this.pnlEinmalbeitrag.ClientArea.Controls.Add(this.neEinmalbeitrag);
            this.pnlEinmalbeitrag.Location = new System.Drawing.Point(1, 30);
            this.pnlEinmalbeitrag.Margin = new Padding(0, 0, 0, 4);
            this.pnlEinmalbeitrag.Name = "pnlEinmalbeitrag";
            this.pnlEinmalbeitrag.Size = new System.Drawing.Size(467, 22);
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
            appearance3.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEinmalbeitrag.Appearance = appearance3;
            this.neEinmalbeitrag.AutoSize = false;
            this.neEinmalbeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neEinmalbeitrag.Location = new System.Drawing.Point(291, 0);
            this.neEinmalbeitrag.Name = "neEinmalbeitrag";
            this.neEinmalbeitrag.PromptChar = ' ';
            this.neEinmalbeitrag.ReadOnly = true;
            this.neEinmalbeitrag.Size = new System.Drawing.Size(170, 22);
            this.neEinmalbeitrag.TabIndex = 3;
            this.neEinmalbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neEinmalbeitrag.TabStop = false;
            this.neEinmalbeitrag.Validated += new System.EventHandler(this.neEinmalbeitrag_Validated);
            // 
            // pnlGesamt
            // 
            this.pnlGesamt.ClientArea.Controls.Add(this.lblGesamtbeitrag);
            this.pnlGesamt.ClientArea.Controls.Add(this.naGesamtErstesJahr);
            this.pnlGesamt.Location = new System.Drawing.Point(1, 56);
            this.pnlGesamt.Margin = new Padding(0, 0, 0, 4);
            this.pnlGesamt.Name = "pnlGesamt";
            this.pnlGesamt.Size = new System.Drawing.Size(467, 22);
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
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtErstesJahr.Appearance = appearance4;
            this.naGesamtErstesJahr.AutoSize = false;
            this.naGesamtErstesJahr.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naGesamtErstesJahr.Location = new System.Drawing.Point(291, 0);
            this.naGesamtErstesJahr.Name = "naGesamtErstesJahr";
            this.naGesamtErstesJahr.PromptChar = ' ';
            this.naGesamtErstesJahr.ReadOnly = true;
            this.naGesamtErstesJahr.Size = new System.Drawing.Size(170, 22);
            this.naGesamtErstesJahr.TabIndex = 2;
            this.naGesamtErstesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naGesamtErstesJahr.TabStop = false;
            // 
            // pnlSteuerersparnis
            // 
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.lblSteuerersparnis);
            this.pnlSteuerersparnis.ClientArea.Controls.Add(this.naSteuerErsparnis);
            this.pnlSteuerersparnis.Location = new System.Drawing.Point(1, 82);
            this.pnlSteuerersparnis.Margin = new Padding(0, 0, 0, 4);
            this.pnlSteuerersparnis.Name = "pnlSteuerersparnis";
            this.pnlSteuerersparnis.Size = new System.Drawing.Size(467, 22);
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
            appearance5.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerErsparnis.Appearance = appearance5;
            this.naSteuerErsparnis.AutoSize = false;
            this.naSteuerErsparnis.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.naSteuerErsparnis.Location = new System.Drawing.Point(291, 0);
            this.naSteuerErsparnis.Name = "naSteuerErsparnis";
            this.naSteuerErsparnis.PromptChar = ' ';
            this.naSteuerErsparnis.ReadOnly = true;
            this.naSteuerErsparnis.Size = new System.Drawing.Size(170, 22);
            this.naSteuerErsparnis.TabIndex = 2;
            this.naSteuerErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.naSteuerErsparnis.TabStop = false;
            // 
            // pnlNettobeitrag
            // 
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.lblNettobeitrag);
            this.pnlNettobeitrag.ClientArea.Controls.Add(this.neNettobeitrag);
            this.pnlNettobeitrag.Location = new System.Drawing.Point(1, 108);
            this.pnlNettobeitrag.Margin = new Padding(0, 0, 0, 4);
            this.pnlNettobeitrag.Name = "pnlNettobeitrag";
            this.pnlNettobeitrag.Size = new System.Drawing.Size(467, 22);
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
            // neNettobeitrag
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettobeitrag.Appearance = appearance6;
            this.neNettobeitrag.AutoSize = false;
            this.neNettobeitrag.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neNettobeitrag.Location = new System.Drawing.Point(291, 0);
            this.neNettobeitrag.Name = "neNettobeitrag";
            this.neNettobeitrag.PromptChar = ' ';
            this.neNettobeitrag.ReadOnly = true;
            this.neNettobeitrag.Size = new System.Drawing.Size(170, 22);
            this.neNettobeitrag.TabIndex = 4;
            this.neNettobeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neNettobeitrag.TabStop = false;
            this.neNettobeitrag.Validated += new System.EventHandler(this.neNettobeitrag_Validated);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ErfassungPrivateRente
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(502, 427);
            this.Controls.Add(this.grpOptionen);
            this.Controls.Add(this.grpBeitrag);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = FormBorderStyle.FixedSingle;
            this.Name = "ErfassungPrivateRente";
            this.Text = "Erfassung Beitrag";
            this.Titel = "Basisrente";
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.grpBeitrag, 0);
            this.Controls.SetChildIndex(this.grpOptionen, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.ResumeLayout(false);
            this.pnlProduktvariante.ClientArea.PerformLayout();
            this.pnlProduktvariante.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktVariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingProduktvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.pnlBeitragsvariante.ClientArea.ResumeLayout(false);
            this.pnlBeitragsvariante.ClientArea.PerformLayout();
            this.pnlBeitragsvariante.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBeitragsvariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpOptionen)).EndInit();
            this.grpOptionen.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.ResumeLayout(false);
            this.pnlZahlungsdauer.ClientArea.PerformLayout();
            this.pnlZahlungsdauer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsZahlungsdauer)).EndInit();
            this.pnlZahlungsDauerAbkuerzen.ClientArea.ResumeLayout(false);
            this.pnlZahlungsDauerAbkuerzen.ResumeLayout(false);
            this.pnlDynamik.ClientArea.ResumeLayout(false);
            this.pnlDynamik.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsDynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeitrag)).EndInit();
            this.grpBeitrag.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlBeitragProMonat.ClientArea.ResumeLayout(false);
            this.pnlBeitragProMonat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neSparleistung)).EndInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.neNettobeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
