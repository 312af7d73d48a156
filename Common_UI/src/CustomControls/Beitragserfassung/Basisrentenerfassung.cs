/*
 * Builds its layout in code from three group boxes of 22-pixel rows. Each row is a panel with a
 * label on the left, the input at x 262 and an optional detail button at x 233. setData stores the
 * pension, keeps a copy of its editable values for resetValues, sets which rows are visible and
 * calls fillGUI. fillGUI pushes the pension's current state into the controls. Every handler
 * writes one input into the pension and calls fillGUI again, which re-reads the values the pension
 * derives, such as gross, net, tax saving and maximum. The updating flag keeps the value changes
 * fillGUI itself makes from flowing back into the pension.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Common_UI.Vorsorgeaufwendungen;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using ZaldeNor.Zeitdaten.Input;

namespace Common_UI.CustomControls.Beitragserfassung
{
    /// <summary>
    /// The contribution entry of a basic pension (Basisrente) as a control: product and premium
    /// variant, the contribution given gross or net, the maximum subsidised contribution, the first
    /// year's tax saving and the premium options (term, shortened payment, growth). Every input
    /// writes straight into the pension; resetValues puts back the values it had at setData.
    /// </summary>
    public class Basisrentenerfassung : UIBasisControl
    {
        /// <summary>
        /// These controls are created with the fields, placed by the constructor, and reachable
        /// from derived controls because they are protected.
        /// </summary>
        protected UltraGroupBox groupBox1 = new UltraGroupBox();
        protected UltraPanel pnlProduktvariante = new UltraPanel();
        protected UltraLabel lblProduktvariante = new UltraLabel();
        protected UltraComboEditor cbProduktVariante = new UltraComboEditor();
        protected UltraPanel panel1 = new UltraPanel();
        protected UltraComboEditor cbBeitragsvariante = new UltraComboEditor();
        protected UltraGroupBox grpBeitrag = new UltraGroupBox();
        protected UltraPanel flowLayoutPanel1 = new UltraPanel();
        protected UltraLabel label1 = new UltraLabel();
        protected UltraComboEditor cbBeitragsvorgabe = new UltraComboEditor();
        protected DetailButton btnHoechstbeitrag = new DetailButton();
        protected CurrencyInput naHoechstBeitrag = new CurrencyInput();
        protected UltraLabel lblBeitragProMonat = new UltraLabel();
        protected CurrencyInput neSparleistung = new CurrencyInput();
        protected UltraLabel lblEinmalbeitrag = new UltraLabel();
        protected CurrencyInput neEinmalbeitrag = new CurrencyInput();
        protected UltraPanel pnlGesamt;
        protected UltraLabel lblGesamtbeitrag = new UltraLabel();
        protected CurrencyInput naGesamtErstesJahr = new CurrencyInput();
        protected DetailButton btnVorsorgeaufwendungen = new DetailButton();
        protected CurrencyInput naSteuerErsparnis = new CurrencyInput();
        protected UltraPanel pnlNettobeitrag;
        protected UltraLabel lblNettobeitrag = new UltraLabel();
        protected CurrencyInput neNettobeitrag = new CurrencyInput();
        protected UltraGroupBox grpOptionen = new UltraGroupBox();
        protected UltraPanel pnlZahlungsdauer = new UltraPanel();
        protected UltraComboEditor cbBeitragsZahlungsdauer = new UltraComboEditor();
        protected UltraPanel pnlZahlungsDauerAbkuerzen = new UltraPanel();
        protected RadioButton rdbBeitragsZahlungsdauerKuerzenJA = new RadioButton();
        protected RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN = new RadioButton();
        protected UltraPanel pnlDynamik = new UltraPanel();
        protected PercentageInput neBeitragsDynamik = new PercentageInput();
        protected BindingSource bindingProduktvariante = new BindingSource();
        protected BindingSource bindingBeitragsvariante = new BindingSource();
        protected BindingSource bindingBeitragsvorgabe = new BindingSource();

        /// <summary>
        /// The rows returned by addZeile in the constructor; setData and fillGUI switch their
        /// visibility.
        /// </summary>
        private readonly UltraPanel pnlBeitragsvorgabe;
        private readonly UltraPanel pnlHoechstbeitrag;
        private readonly UltraPanel pnlSparleistung;
        private readonly UltraPanel pnlEinmalbeitrag;
        private readonly UltraPanel pnlSteuerersparnis;

        /// <summary>
        /// Stays null until setData; fillGUI does nothing while it is null.
        /// </summary>
        private VersorgungswegRente rente;
        /// <summary>
        /// When true, amounts are shown and entered per month instead of per year; see
        /// MonatswerteFaktor.
        /// </summary>
        private bool monatswerte;
        private string fileNameInfoBox;
        /// <summary>
        /// True while fillGUI runs; every handler returns at once when it is set.
        /// </summary>
        private bool updating;

        /// <summary>
        /// The fields from here down are the copy taken in setData; only resetValues reads them.
        /// </summary>
        private Beitragsvorgabe? beitragsvorgabe;
        private decimal sparleistung;
        private decimal beitragsDynamik;
        private ProduktVariante? produktVariante;
        private decimal einmalbeitrag;
        private Beitragsvariante beitragsvariante;
        private int beitragsZahlungsdauer;
        private bool beitragsZahlungsdauerKuerzen;
        private bool beitragDurchUserGeaendert;

        public Basisrentenerfassung()
        {
            groupBox1.Text = "Produktauswahl";
            groupBox1.Location = new Point(0, 0);
            groupBox1.Size = new Size(391, 79);
            // The two product rows sit at y 20 and 47 inside the group box, 27 pixels apart like
            // the other rows.
            addZeile(pnlProduktvariante, lblProduktvariante, "Produktvariante", cbProduktVariante, null, 20);
            addZeile(panel1, new UltraLabel(), "Beitragsvariante", cbBeitragsvariante, null, 47);
            groupBox1.Controls.Add(pnlProduktvariante);
            groupBox1.Controls.Add(panel1);

            grpBeitrag.Text = "Beitrag";
            grpBeitrag.Location = new Point(0, 85);
            grpBeitrag.Size = new Size(391, 215);
            flowLayoutPanel1.Location = new Point(5, 18);
            flowLayoutPanel1.Size = new Size(381, 190);
            grpBeitrag.Controls.Add(flowLayoutPanel1);
            // The contribution rows are placed at y 0, 27, 54, 81, 108, 135 and 162 inside
            // flowLayoutPanel1, which is 190 pixels high.
            int y = 0;
            pnlBeitragsvorgabe = addZeile(new UltraPanel(), label1, "Beitragsvorgabe", cbBeitragsvorgabe, null, y);
            pnlHoechstbeitrag = addZeile(new UltraPanel(), new UltraLabel(), "Höchstbeitrag", naHoechstBeitrag, btnHoechstbeitrag, y += 27);
            pnlSparleistung = addZeile(new UltraPanel(), lblBeitragProMonat, "Beitrag", neSparleistung, null, y += 27);
            pnlEinmalbeitrag = addZeile(new UltraPanel(), lblEinmalbeitrag, "Einmalbeitrag", neEinmalbeitrag, null, y += 27);
            pnlGesamt = addZeile(new UltraPanel(), lblGesamtbeitrag, "= Bruttobeitrag", naGesamtErstesJahr, null, y += 27);
            pnlSteuerersparnis = addZeile(new UltraPanel(), new UltraLabel(), "abzgl. Steuerersparnis", naSteuerErsparnis, btnVorsorgeaufwendungen, y += 27);
            pnlNettobeitrag = addZeile(new UltraPanel(), lblNettobeitrag, "= Nettobeitrag", neNettobeitrag, null, y += 27);
            foreach (UltraPanel p in new UltraPanel[] { pnlBeitragsvorgabe, pnlHoechstbeitrag, pnlSparleistung, pnlEinmalbeitrag, pnlGesamt, pnlSteuerersparnis, pnlNettobeitrag })
            {
                flowLayoutPanel1.ClientArea.Controls.Add(p);
            }

            grpOptionen.Text = "Optionen";
            grpOptionen.Location = new Point(0, 302);
            grpOptionen.Size = new Size(391, 104);
            // The first radio button goes in as the row's input; the second is placed beside it by
            // hand below.
            addZeile(pnlZahlungsdauer, new UltraLabel(), "Beitragszahlungsdauer in Jahren", cbBeitragsZahlungsdauer, null, 20);
            rdbBeitragsZahlungsdauerKuerzenJA.Text = "ja";
            rdbBeitragsZahlungsdauerKuerzenJA.Size = new Size(50, 22);
            rdbBeitragsZahlungsdauerKuerzenNEIN.Text = "nein";
            rdbBeitragsZahlungsdauerKuerzenNEIN.Size = new Size(55, 22);
            addZeile(pnlZahlungsDauerAbkuerzen, new UltraLabel(), "Beitragszahlungsdauer abkürzen", rdbBeitragsZahlungsdauerKuerzenJA, null, 47);
            // 327 is the first button's x of 262 plus its width of 50 plus a 15-pixel gap. Because
            // both buttons share one panel, WinForms treats them as one group, so checking one
            // unchecks the other.
            rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new Point(327, 0);
            pnlZahlungsDauerAbkuerzen.ClientArea.Controls.Add(rdbBeitragsZahlungsdauerKuerzenNEIN);
            addZeile(pnlDynamik, new UltraLabel(), "Beitragsdynamik", neBeitragsDynamik, null, 74);
            grpOptionen.Controls.Add(pnlZahlungsdauer);
            grpOptionen.Controls.Add(pnlZahlungsDauerAbkuerzen);
            grpOptionen.Controls.Add(pnlDynamik);

            this.Controls.Add(groupBox1);
            this.Controls.Add(grpBeitrag);
            this.Controls.Add(grpOptionen);
            this.Size = new Size(393, 410);

            cbProduktVariante.DataSource = bindingProduktvariante;
            cbBeitragsvariante.DataSource = bindingBeitragsvariante;
            cbBeitragsvorgabe.DataSource = bindingBeitragsvorgabe;
            foreach (UltraComboEditor c in new UltraComboEditor[] { cbProduktVariante, cbBeitragsvariante, cbBeitragsvorgabe })
            {
                // Each combo shows an item's Value property and reports its Key property as its
                // own Value. The handlers rely on that key being the enum value.
                c.DisplayMember = "Value";
                c.ValueMember = "Key";
            }
            // The lists are the binding sources' data sources: items added to a binding source without one are
            // dropped when a derived control's designer ends its initialisation (BeginInit/EndInit).
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                // The product variants the basic pension's pricing takes and the premium variants its check tells apart.
                bindingProduktvariante.DataSource = EnumTextPairProvider.getDisplayItems(new[] { ProduktVariante.GLK_Preline_II, ProduktVariante.GLK_Budget, ProduktVariante.GLK_Plus });
                bindingBeitragsvariante.DataSource = EnumTextPairProvider.getDisplayItems(new[] { Beitragsvariante.Regelbeitrag, Beitragsvariante.Einmalbeitrag });
                bindingBeitragsvorgabe.DataSource = EnumTextPairProvider.getDisplayItems(new[] { Beitragsvorgabe.Sparleistung, Beitragsvorgabe.Nettobeitrag });
            }

            // Handlers are attached only after the data sources are set, so the value changes
            // caused by binding the lists don't reach them. Combos act at once; the amount inputs
            // act only on Validated, when the user leaves the field.
            cbProduktVariante.ValueChanged += new EventHandler(cbProduktVariante_ValueChanged);
            cbBeitragsvariante.ValueChanged += new EventHandler(cbBeitragsvariante_ValueChanged);
            cbBeitragsvorgabe.ValueChanged += new EventHandler(cbBeitragsvorgabe_ValueChanged);
            cbBeitragsZahlungsdauer.ValueChanged += new EventHandler(cbBeitragsZahlungsdauer_ValueChanged);
            rdbBeitragsZahlungsdauerKuerzenJA.CheckedChanged += new EventHandler(rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged);
            neSparleistung.Validated += new EventHandler(neSparleistung_Validated);
            neEinmalbeitrag.Validated += new EventHandler(neEinmalbeitrag_Validated);
            neNettobeitrag.Validated += new EventHandler(neNettobeitrag_Validated);
            neBeitragsDynamik.Validated += new EventHandler(neBeitragsDynamik_Validated);
            btnHoechstbeitrag.Click += new EventHandler(btnHoechstbeitrag_Click);
            btnVorsorgeaufwendungen.Click += new EventHandler(btnVorsorgeaufwendungen_Click);
        }

        /// <summary>
        /// Lays out one row and returns its panel. The label takes x 0 to 230, an optional button
        /// sits at 233, and the input starts at 262.
        /// </summary>
        private UltraPanel addZeile(UltraPanel panel, UltraLabel label, string text, Control eingabe, Control button, int y)
        {
            label.Text = text;
            label.Location = new Point(0, 0);
            label.Size = new Size(230, 22);
            eingabe.Location = new Point(262, 0);
            // The check uses the width the control has when passed. For example, a radio button
            // sized 50 counts as narrow and keeps width 50, while a wider input is sized to 118 by
            // 22.
            if (eingabe.Width < 100)
            {
                eingabe.Width = 50;
            }
            else
            {
                eingabe.Size = new Size(118, 22);
            }
            panel.ClientArea.Controls.Add(label);
            panel.ClientArea.Controls.Add(eingabe);
            if (button != null)
            {
                button.Location = new Point(233, 0);
                panel.ClientArea.Controls.Add(button);
            }
            // Every row panel is 380 by 22 at x 5, and the caller chooses the y.
            panel.Location = new Point(5, y);
            panel.Size = new Size(380, 22);
            return panel;
        }

        /// <summary>
        /// Annual pension values are divided by this factor for display and multiplied by it on
        /// input. In monthly mode an annual contribution of 2,400 is shown as 200, and an entry of
        /// 200 is stored as 2,400.
        /// </summary>
        private int MonatswerteFaktor
        {
            get { return monatswerte ? 12 : 1; }
        }

        /// <summary>
        /// renteNeu must not be null, since its values are read straight away. The copy is taken
        /// before fillGUI runs, so resetValues later restores the state as passed in, not any state
        /// changed through the controls.
        /// </summary>
        public virtual void setData(VersorgungswegRente renteNeu, bool isProduktVarianteAenderbar, bool monatswerteNeu, bool showButtonSteuerersparnisNeu, bool showBeitragsvorgabeNeu, bool showProduktvarianteNeu, bool showButtonHoechstbeitragNeu, string fileNameInfoBox)
        {
            rente = renteNeu;
            monatswerte = monatswerteNeu;
            this.fileNameInfoBox = fileNameInfoBox;
            beitragsvorgabe = rente.getBeitragsvorgabe();
            sparleistung = rente.getSparleistungAktuellesJahr();
            beitragsDynamik = rente.getBeitragsDynamik();
            produktVariante = rente.getProduktVariante();
            einmalbeitrag = rente.getEinmalBeitrag();
            beitragsvariante = rente.getBeitragsvariante();
            beitragsZahlungsdauer = rente.getBeitragsZahlungsdauerVI();
            beitragsZahlungsdauerKuerzen = rente.isBeitragsZahlungsdauerKuerzenVI();
            beitragDurchUserGeaendert = rente.isBeitragDurchUserGeaendert();

            // The show flags only decide visibility here; fillGUI can still hide the
            // maximum-contribution and lump-sum rows on its own.
            cbProduktVariante.Enabled = isProduktVarianteAenderbar;
            pnlProduktvariante.Visible = showProduktvarianteNeu;
            btnVorsorgeaufwendungen.Visible = showButtonSteuerersparnisNeu;
            pnlBeitragsvorgabe.Visible = showBeitragsvorgabeNeu;
            btnHoechstbeitrag.Visible = showButtonHoechstbeitragNeu;
            fillGUI();
        }

        public VersorgungswegRente getRente()
        {
            return rente;
        }

        /// <summary>
        /// Puts back the values the pension had when setData was called.
        /// </summary>
        public void resetValues()
        {
            // Writes only to the pension and doesn't call fillGUI, so the controls keep their old
            // values until fillGUI is called.
            rente.setBeitragsZahlungsdauerVI(beitragsZahlungsdauer);
            rente.setBeitragsZahlungsdauerKuerzenVI(beitragsZahlungsdauerKuerzen);
            rente.setValues(true, beitragsvorgabe, sparleistung, beitragsDynamik, produktVariante, true);
            rente.setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
            rente.setEinmalBeitrag(einmalbeitrag);
            rente.setBeitragsvariante(beitragsvariante);
        }

        public override void fillGUI()
        {
            // Setting the combos and radio buttons below raises their change events. Without this
            // guard each handler would write the same value back and call fillGUI again. The guard
            // also skips the method until setData has supplied a pension.
            if (updating || rente == null)
            {
                return;
            }
            updating = true;

            cbProduktVariante.Value = rente.getProduktVariante();
            cbBeitragsvariante.Value = rente.getBeitragsvariante();
            cbBeitragsvorgabe.Value = rente.getBeitragsvorgabe();
            // With a net-contribution setting the net amount is the one the user edits; otherwise
            // the regular contribution is.
            bool netto = rente.getBeitragsvorgabe() == Beitragsvorgabe.Nettobeitrag;
            string zeitraum = monatswerte ? "pro Monat" : "pro Jahr";
            lblBeitragProMonat.Text = "laufender Beitrag " + zeitraum;
            lblGesamtbeitrag.Text = "= Bruttobeitrag " + zeitraum;
            lblNettobeitrag.Text = "= Nettobeitrag " + zeitraum;

            bool nurEinmalbeitrag = rente.getBeitragsvariante() == Beitragsvariante.NUR_EINMALBEITRAG;
            // The lump-sum row is hidden only for EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG with a
            // lump sum of 0; for that variant the row is read-only whenever it shows.
            pnlEinmalbeitrag.Visible = rente.getBeitragsvariante() != Beitragsvariante.EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG || rente.getEinmalBeitrag() != 0;
            // For example, a savings setting leaves neSparleistung editable and neNettobeitrag
            // read-only. NUR_EINMALBEITRAG makes both read-only whatever the setting.
            neSparleistung.ReadOnly = netto || nurEinmalbeitrag;
            neNettobeitrag.ReadOnly = !netto || nurEinmalbeitrag;
            neEinmalbeitrag.ReadOnly = rente.getBeitragsvariante() == Beitragsvariante.EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG;
            naHoechstBeitrag.ReadOnly = true;
            naGesamtErstesJahr.ReadOnly = true;
            naSteuerErsparnis.ReadOnly = true;
            // The maximum-contribution row shows only when the pension has such a maximum.
            pnlHoechstbeitrag.Visible = rente.isHatMaximaleSparleistung();

            naHoechstBeitrag.Value = rente.getMaximaleSparleistung() / MonatswerteFaktor;
            neSparleistung.Value = rente.getSparleistungAktuellesJahr() / MonatswerteFaktor;
            // The lump sum is shown as is in both modes.
            neEinmalbeitrag.Value = rente.getEinmalBeitrag();
            // Gross and net are scaled the other way from the amounts above. They are shown
            // unchanged in monthly mode and multiplied by 12 in yearly mode, so 150 appears as
            // 1,800 per year.
            naGesamtErstesJahr.Value = rente.getBruttobeitrag() * (monatswerte ? 1 : 12);
            naSteuerErsparnis.Value = rente.getSteuerErsparnisErstesJahrAnsparphase() / MonatswerteFaktor;
            neNettobeitrag.Value = rente.getNettobeitrag() * (monatswerte ? 1 : 12);
            neBeitragsDynamik.Value = rente.getBeitragsDynamik();

            rdbBeitragsZahlungsdauerKuerzenJA.Checked = rente.isBeitragsZahlungsdauerKuerzenVI();
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !rente.isBeitragsZahlungsdauerKuerzenVI();
            // The year list is rebuilt on each call. When shortening is off it stays empty and the
            // combo is disabled.
            cbBeitragsZahlungsdauer.Items.Clear();
            cbBeitragsZahlungsdauer.Enabled = rente.isBeitragsZahlungsdauerKuerzenVI();
            if (rente.isBeitragsZahlungsdauerKuerzenVI())
            {
                // The payment years come from the accumulation phase between insurance start and
                // pension start year, as the timing service counts it with the configured setting.
                // If it counts 25 years, the combo offers 1 to 25.
                IInputZeitdaten inputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(), rente.getRentenbeginnJahr(),
                    ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
                int anzahlJahre = new ZeitdatenService(inputZeitdaten).getOutputZeitdaten().getAnzahlJahreAnsparphase();
                for (int i = 1; i <= anzahlJahre; i++)
                {
                    cbBeitragsZahlungsdauer.Items.Add(i);
                }
                cbBeitragsZahlungsdauer.Value = rente.getBeitragsZahlungsdauerVI();
            }
            // A lump-sum-only contract has no term, shortening or growth to set, so the options
            // box is disabled.
            grpOptionen.Enabled = !nurEinmalbeitrag;
            updating = false;
        }

        private void cbProduktVariante_ValueChanged(object sender, EventArgs e)
        {
            // Values that aren't the enum, such as null when nothing is selected, are ignored.
            if (updating || !(cbProduktVariante.Value is ProduktVariante)) return;
            rente.setProduktVariante((ProduktVariante)cbProduktVariante.Value);
            fillGUI();
        }

        private void cbBeitragsvariante_ValueChanged(object sender, EventArgs e)
        {
            if (updating || !(cbBeitragsvariante.Value is Beitragsvariante)) return;
            rente.setBeitragsvariante((Beitragsvariante)cbBeitragsvariante.Value);
            fillGUI();
        }

        private void cbBeitragsvorgabe_ValueChanged(object sender, EventArgs e)
        {
            if (updating || !(cbBeitragsvorgabe.Value is Beitragsvorgabe)) return;
            rente.setBeitragsvorgabe((Beitragsvorgabe)cbBeitragsvorgabe.Value);
            fillGUI();
        }

        private void cbBeitragsZahlungsdauer_ValueChanged(object sender, EventArgs e)
        {
            // Only whole years from the list are accepted; anything else the combo reports is
            // ignored.
            if (updating || !(cbBeitragsZahlungsdauer.Value is int)) return;
            rente.setBeitragsZahlungsdauerVI((int)cbBeitragsZahlungsdauer.Value);
            fillGUI();
        }

        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
        {
            // Only the first radio button has a handler. Checking the second unchecks the first,
            // so this runs for both choices.
            if (updating) return;
            rente.setBeitragsZahlungsdauerKuerzenVI(rdbBeitragsZahlungsdauerKuerzenJA.Checked);
            fillGUI();
        }

        private void neSparleistung_Validated(object sender, EventArgs e)
        {
            // A read-only field is ignored because it shows a derived value in the current mode.
            // An edit marks the contribution as changed by the user.
            if (updating || neSparleistung.ReadOnly) return;
            rente.setBeitragDurchUserGeaendert(true);
            // The entry is turned back into an annual value; 200 per month is stored as 2,400.
            rente.setSparleistungAktuellesJahr(neSparleistung.Value * MonatswerteFaktor);
            fillGUI();
        }

        private void neEinmalbeitrag_Validated(object sender, EventArgs e)
        {
            // Unlike the other amount inputs, a lump-sum edit doesn't set the user-changed flag.
            if (updating || neEinmalbeitrag.ReadOnly) return;
            rente.setEinmalBeitrag(neEinmalbeitrag.Value);
            fillGUI();
        }

        private void neNettobeitrag_Validated(object sender, EventArgs e)
        {
            if (updating || neNettobeitrag.ReadOnly) return;
            rente.setBeitragDurchUserGeaendert(true);
            // The net entry uses MonatswerteFaktor like the regular contribution, although fillGUI
            // displays net with the opposite scaling.
            rente.setNettobeitragVI(neNettobeitrag.Value * MonatswerteFaktor);
            fillGUI();
        }

        private void neBeitragsDynamik_Validated(object sender, EventArgs e)
        {
            if (updating) return;
            // The growth rate is a fraction, so an entry of 0.35 is stored as 0.2 and -0.01 as 0.
            decimal input = Convert.ToDecimal(neBeitragsDynamik.Value);
            // Premium growth stays between 0 and 20 %, as in the other contribution entries.
            rente.setBeitragsDynamik(Math.Min(Math.Max(input, 0m), 0.2m));
            fillGUI();
        }

        private void btnHoechstbeitrag_Click(object sender, EventArgs e)
        {
            // The dialog opens modally, owned by this control, and shows the maximum contribution
            // for the current pension in the current month or year mode.
            new InfoBasisrenteHoechstBeitrag(rente, fileNameInfoBox, monatswerte).ShowDialog(this);
        }

        private void btnVorsorgeaufwendungen_Click(object sender, EventArgs e)
        {
            // The tax-saving input is built for the calculation date's year and for the
            // basic-pension contribution type.
            InputVorsorgeaufwendungen input = new InputVorsorgeaufwendungen(Kunde, Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.BASISRENTE);
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(rente.getVersicherungsbeginnVI(), rente.getRentenbeginnJahr(),
                ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            // The contribution amount is taken for the end year of the accumulation phase. Its
            // start date and payment count come from the same timing data that fillGUI uses for
            // its year list.
            input.setSparleistungBasisrente(rente.getSparleistungAktuellesJahrAsBetrag(
                zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()));
            // Nothing from the dialog is written back to the pension here, and fillGUI isn't
            // called afterwards.
            new VorsorgeaufwendungenScreenNeu(input, false, true, null).ShowDialog(this);
        }
    }
}
