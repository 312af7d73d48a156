/*
 * A dialog that edits one VersorgungswegBestand in place. It covers the start year, the monthly
 * contribution, the employer share, the growth rate, the payment duration, the payout year and the
 * product variant. The constructor snapshots the entry's values and then calls DataUpdated, which
 * copies the model into the controls. Each Validated or change handler writes one field back to
 * the model, converting monthly amounts to yearly ones and the payout year to an end date, and
 * most then call DataUpdated so that dependent controls such as the duration list are rebuilt.
 * Edits reach the model while the dialog is open, and FormClosing puts back the snapshot unless
 * the result is OK.
 */
using System;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Application;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    public class Rentenberechnung : UIDetailmasken
    {
        /// <summary>
        /// The entry the handlers write to directly; every setter call changes the model before the
        /// dialog closes.
        /// </summary>
        private readonly VersorgungswegBestand versorgungsweg;
        /// <summary>
        /// These snapshot fields are assigned once in the constructor and read only in FormClosing
        /// to undo edits.
        /// </summary>
        private readonly DateTimeJN ansparStartDatum_old=new DateTimeJN();
        private readonly DateTimeJN ansparEndDatum_old=new DateTimeJN();
        private readonly decimal beitragsdynamik_old;
        private readonly int beitragsZahlungsdauer_old;
        private readonly decimal sparleistung_old;
        private readonly decimal sparleistungBAVAG_old;
        private readonly ProduktVariante produktVariante_old;
        private readonly bool berechnet_old;
        /// <summary>
        /// True only while DataUpdated is copying model values into the controls.
        /// </summary>
        private bool updating;

        private System.ComponentModel.IContainer components;
        protected CurrencyInput neJahresbeitrag;
        internal IntegerInput neFaelligkeitsJahr;
        internal PercentageInput neBeitragsdynamik;
        internal IntegerInput neBeitragbeginnJahr;
        private Infragistics.Win.Misc.UltraLabel lblBeitragsbeginn;
        private Infragistics.Win.Misc.UltraLabel lblBeitragsdynamik;
        private Infragistics.Win.Misc.UltraLabel lblJahresbeitrag;
        private Infragistics.Win.Misc.UltraLabel lblRentenbeginn;
        private Infragistics.Win.Misc.UltraLabel lblBeitragsfreieJahre;
        private RadioButton rbklassisch;
        private RadioButton rbFondsgebunden;
        private Infragistics.Win.Misc.UltraLabel lblProduktvariante;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsZahlungsdauer;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel pnlBAVAG;
        private Infragistics.Win.Misc.UltraLabel label1;
        protected CurrencyInput neBeitragBAVAG;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel5;
        private Infragistics.Win.Misc.UltraPanel panel6;
        private Infragistics.Win.Misc.UltraPanel panel7;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// The original values are captured before the model is touched so a non-OK close can
        /// restore them.
        /// </summary>
        public Rentenberechnung(VersorgungswegBestand versorgungsweg)
        {
            // The controls must exist before the model is read, because DataUpdated at the end of
            // the constructor writes into them.
            InitializeComponent();
            registerKeyEventHandler(this);
            this.setVisualStyle();

            this.versorgungsweg = versorgungsweg;
            ansparStartDatum_old = versorgungsweg.getAnsparStartDatum();
            beitragsdynamik_old = versorgungsweg.getBeitragsdynamik();
            beitragsZahlungsdauer_old = versorgungsweg.getBeitragsZahlungsdauer();
            sparleistung_old = versorgungsweg.getSparleistung();
            sparleistungBAVAG_old = versorgungsweg.getSparleistung_BAVAG();
            ansparEndDatum_old = versorgungsweg.getAnsparEndDatum();
            produktVariante_old = versorgungsweg.getProduktVariante();
            berechnet_old = versorgungsweg.isBerechnet();

            // The calculated flag is set as soon as the dialog opens; only the restore on a non-OK
            // close returns it to its earlier state.
            versorgungsweg.setBerechnet(true);

            // The earliest allowed start year is 74 years before the calculation date's year, e.g.
            // calculation date in 2024 gives 1950.
            neBeitragbeginnJahr.MinValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();
            // The first fill runs after the calculated flag is set, so the snapshot taken above
            // still holds the earlier flag.
            DataUpdated();
        }

        /// <summary>
        /// Returns the same entry the dialog edits, so a caller reads the edited values after an OK
        /// close.
        /// </summary>
        public VersorgungswegBestand Versorgungsweg
        {
            get {
                return versorgungsweg;
            }
        }

        protected void DataUpdated()
        {
            // Writing the controls' Value below can raise their change events, which call back
            // into this method; the flag stops that re-entry so the refresh runs once per edit.
            if (updating) {
                return;
            }
            updating = true;

            // The employer share row is shown only for these plan types; its stored value is still
            // shown and kept for other types.
            if ((versorgungsweg.getVersorgungswegType() == VersorgungswegType.Direktversicherung_durch_tV_BAVAG) ||
                (versorgungsweg.getVersorgungswegType() == VersorgungswegType.Direktversicherung_NEU_durch_tV_BAVAG) ||
                (versorgungsweg.getVersorgungswegType() == VersorgungswegType.Pensionskasse_BAVAG) ||
                (versorgungsweg.getVersorgungswegType() == VersorgungswegType.Pensionskasse_NEU_BAVAG) ||
                (versorgungsweg.getVersorgungswegType() == VersorgungswegType.Pensionsfonds_BAVAG) ||
                (versorgungsweg.getVersorgungswegType() == VersorgungswegType.Pensionsfonds_NEU_BAVAG))
                pnlBAVAG.Visible = true;
            else
                pnlBAVAG.Visible = false;

            neBeitragbeginnJahr.Value = versorgungsweg.getAnsparStartDatum().getYear();
            neBeitragsdynamik.Value = versorgungsweg.getBeitragsdynamik();
            // The model holds yearly amounts and the field shows a monthly one, e.g. 1200 stored
            // is shown as 100, and the handlers multiply by 12 on the way back.
            neJahresbeitrag.Value = versorgungsweg.getSparleistung() / 12;
            neBeitragBAVAG.Value = versorgungsweg.getSparleistung_BAVAG() / 12;
            // The stored end date is the last paying year, and the payout year shown is the year
            // after it, e.g. end date 2039-01-01 shows 2040. The payout handler subtracts one
            // again.
            neFaelligkeitsJahr.Value = versorgungsweg.getAnsparEndDatum().getYear() + 1;

            if (versorgungsweg.getProduktVariante() == ProduktVariante.klassisch) {
                rbFondsgebunden.Checked = false;
            } else {
                rbFondsgebunden.Checked = true;
            }
            // Both buttons are set explicitly so the pair matches the model regardless of which
            // one changed first.
            rbklassisch.Checked = !rbFondsgebunden.Checked;

            // The list is rebuilt on every refresh so its range follows the current start and end
            // years.
            cbBeitragsZahlungsdauer.Items.Clear();
            cbBeitragsZahlungsdauer.Enabled = true;
            // The list offers 1 up to the full count of years from start to end inclusive, e.g.
            // start 2020 and end 2039 give 1..20. If the end year is before the start year the
            // list stays empty.
            for (int i = 1; i <= versorgungsweg.getAnsparEndDatum().getYear() - versorgungsweg.getAnsparStartDatum().getYear() + 1; i++) {
                // Items are added as int, so a value picked from the list passes the int check in
                // the duration handler.
                cbBeitragsZahlungsdauer.Items.Add(i);
            }

            // The stored duration is written back even if it is no longer in the rebuilt list.
            cbBeitragsZahlungsdauer.Value = versorgungsweg.getBeitragsZahlungsdauer();

            updating = false;
        }

        /// <summary>
        /// Runs when the field loses focus after a valid edit; e.g. 100 entered is stored as 1200,
        /// and DataUpdated then shows 1200 / 12 = 100 again.
        /// </summary>
        private void neJahresbeitrag_Validated(object sender, EventArgs e)
        {
            versorgungsweg.setSparleistung(neJahresbeitrag.Value * 12);
            DataUpdated();
        }

        private void neBeitragsdynamik_Validated(object sender, EventArgs e)
        {
            // The field's designer settings limit input to at most 100 with a two-decimal mask.
            versorgungsweg.setBeitragsdynamik((decimal)neBeitragsdynamik.Value);
            DataUpdated();
        }

        /// <summary>
        /// A changed start year also changes the range of the duration list once DataUpdated runs.
        /// </summary>
        private void neBeitragbeginnJahr_Validated(object sender, EventArgs e)
        {
            // If the entered year does not form a valid date, the start falls back to January 1 of
            // the calculation date's year.
            try {
                // E.g. 2020 entered is stored as 2020-01-01.
                versorgungsweg.setAnsparStartDatum(new DateTimeJN((int)neBeitragbeginnJahr.Value, 1, 1));
            } catch {
                versorgungsweg.setAnsparStartDatum(new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1, 1));
            }
            DataUpdated();
        }

        /// <summary>
        /// The inverse of the display in DataUpdated; e.g. payout year 2040 is stored as end date
        /// 2039-01-01.
        /// </summary>
        private void neFaelligkeitsJahr_Validated(object sender, EventArgs e)
        {
            try {
                // If the year cannot form a date, the end falls back to the year before the
                // calculation date, which makes the payout year the calculation year.
                versorgungsweg.setAnsparEndDatum(new DateTimeJN((int)neFaelligkeitsJahr.Value - 1, 1, 1));
            } catch {
                versorgungsweg.setAnsparEndDatum(
                    new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - 1, 1, 1));
            }
            DataUpdated();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Setting DialogResult on a modally shown form closes it, and FormClosing then sees OK
            // and keeps the edits.
            DialogResult = DialogResult.OK;
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // The Cancel result makes FormClosing restore the snapshot.
            DialogResult = DialogResult.Cancel;
        }

        /// <summary>
        /// Only the classic button is wired; since the two are mutually exclusive, its change fires
        /// for both directions.
        /// </summary>
        private void rbklassisch_CheckedChanged(object sender, EventArgs e)
        {
            // When DataUpdated sets rbklassisch.Checked, this handler also fires and writes back
            // the variant just read from the model; its own DataUpdated call then returns early
            // because of the updating flag.
            if (rbklassisch.Checked) {
                versorgungsweg.setProduktVariante(ProduktVariante.klassisch);
            } else {
                versorgungsweg.setProduktVariante(ProduktVariante.fondsgebunden);
            }
            DataUpdated();
        }

        private void Rentenberechnung_FormClosing(object sender, FormClosingEventArgs e)
        {
            // On OK every edit stays, and the calculated flag keeps the true value set in the
            // constructor.
            if (DialogResult == DialogResult.OK) return;
            // Cancel, the close box and any result other than OK all put back every value captured
            // in the constructor, including the calculated flag, so edits made while the dialog
            // was open do not survive.
            versorgungsweg.setValues(ansparStartDatum_old,beitragsdynamik_old,sparleistung_old,ansparEndDatum_old,produktVariante_old,beitragsZahlungsdauer_old,sparleistungBAVAG_old);
            versorgungsweg.setBerechnet(berechnet_old);
        }

        /// <summary>
        /// This handler is attached to ValueChanged and does not refresh the form, so the list
        /// built by DataUpdated stays as it is.
        /// </summary>
        private void cbBeitragszahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The drop-down also accepts typed text, so a value that is not an int leaves the
            // stored duration unchanged. No refresh follows, and the rebuilt list does not check
            // the chosen number against its range.
            if (cbBeitragsZahlungsdauer.Value is int) {
                versorgungsweg.setBeitragsZahlungsdauer((int)cbBeitragsZahlungsdauer.Value);
            }
        }

        private void neBeitragBAVAG_Validated(object sender, EventArgs e)
        {
            // Works like the monthly contribution handler, e.g. 50 entered is stored as 600; the
            // field can only be edited while its row is visible.
            versorgungsweg.setSparleistung_BAVAG(neBeitragBAVAG.Value * 12);
            DataUpdated();
        }

        protected override void Dispose(bool disposing)
        {
            // Disposes the container that holds the flow layout manager created in
            // InitializeComponent.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds seven row panels that ultraFlowLayoutManager1 stacks with a 4-pixel gap. Only
        /// rbklassisch has a CheckedChanged handler, and the combo's ValueChanged event goes to
        /// cbBeitragszahlungsdauer_SelectedIndexChanged. The start-year field gets no minimum here
        /// because the constructor sets it.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            PercentageDataFilter percentageDataFilter1 = new PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.neJahresbeitrag = new CurrencyInput();
            this.neFaelligkeitsJahr = new IntegerInput();
            this.neBeitragsdynamik = new PercentageInput();
            this.neBeitragbeginnJahr = new IntegerInput();
            this.lblBeitragsbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeitragsdynamik = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahresbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeitragsfreieJahre = new Infragistics.Win.Misc.UltraLabel();
            this.rbklassisch = new RadioButton();
            this.rbFondsgebunden = new RadioButton();
            this.lblProduktvariante = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeitragsZahlungsdauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlBAVAG = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeitragBAVAG = new CurrencyInput();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neJahresbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFaelligkeitsJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragbeginnJahr)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.pnlBAVAG.ClientArea.SuspendLayout();
            this.pnlBAVAG.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragBAVAG)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(530, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.TabIndex = 0;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(264, 261);
            this.btnAbbrechen.TabIndex = 15;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(155, 261);
            this.btnOk.TabIndex = 14;
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // neJahresbeitrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neJahresbeitrag.Appearance = appearance1;
            this.neJahresbeitrag.AutoSize = false;
            this.neJahresbeitrag.Location = new System.Drawing.Point(273, 0);
            this.neJahresbeitrag.Name = "neJahresbeitrag";
            this.neJahresbeitrag.PromptChar = ' ';
            this.neJahresbeitrag.Size = new System.Drawing.Size(96, 22);
            this.neJahresbeitrag.TabIndex = 1;
            this.neJahresbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neJahresbeitrag.Validated += new EventHandler(this.neJahresbeitrag_Validated);
            // 
            // neFaelligkeitsJahr
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFaelligkeitsJahr.Appearance = appearance2;
            this.neFaelligkeitsJahr.AutoSize = false;
            this.neFaelligkeitsJahr.Location = new System.Drawing.Point(273, 0);
            this.neFaelligkeitsJahr.MinValue = 0;
            this.neFaelligkeitsJahr.Name = "neFaelligkeitsJahr";
            this.neFaelligkeitsJahr.PromptChar = ' ';
            this.neFaelligkeitsJahr.Size = new System.Drawing.Size(62, 22);
            this.neFaelligkeitsJahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neFaelligkeitsJahr.TabIndex = 4;
            this.neFaelligkeitsJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFaelligkeitsJahr.Validated += new EventHandler(this.neFaelligkeitsJahr_Validated);
            // 
            // neBeitragsdynamik
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragsdynamik.Appearance = appearance3;
            this.neBeitragsdynamik.AutoSize = false;
            this.neBeitragsdynamik.DataFilter = percentageDataFilter1;
            this.neBeitragsdynamik.Location = new System.Drawing.Point(273, 0);
            this.neBeitragsdynamik.Margin = new Padding(0);
            this.neBeitragsdynamik.MaskInput = "nnn.nn\\%";
            this.neBeitragsdynamik.MaxValue = 100;
            this.neBeitragsdynamik.Name = "neBeitragsdynamik";
            this.neBeitragsdynamik.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBeitragsdynamik.PromptChar = ' ';
            this.neBeitragsdynamik.Size = new System.Drawing.Size(62, 22);
            this.neBeitragsdynamik.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neBeitragsdynamik.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neBeitragsdynamik.TabIndex = 2;
            this.neBeitragsdynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragsdynamik.Validated += new EventHandler(this.neBeitragsdynamik_Validated);
            // 
            // neBeitragbeginnJahr
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragbeginnJahr.Appearance = appearance4;
            this.neBeitragbeginnJahr.AutoSize = false;
            this.neBeitragbeginnJahr.Location = new System.Drawing.Point(272, 0);
            this.neBeitragbeginnJahr.Name = "neBeitragbeginnJahr";
            this.neBeitragbeginnJahr.PromptChar = ' ';
            this.neBeitragbeginnJahr.Size = new System.Drawing.Size(62, 22);
            this.neBeitragbeginnJahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neBeitragbeginnJahr.TabIndex = 0;
            this.neBeitragbeginnJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragbeginnJahr.Validated += new EventHandler(this.neBeitragbeginnJahr_Validated);
            // 
            // lblBeitragsbeginn
            // 
            this.lblBeitragsbeginn.Location = new System.Drawing.Point(0, 0);
            this.lblBeitragsbeginn.Name = "lblBeitragsbeginn";
            this.lblBeitragsbeginn.Size = new System.Drawing.Size(94, 22);
            this.lblBeitragsbeginn.TabIndex = 5;
            this.lblBeitragsbeginn.Text = "Beitragsbeginn:";
            // 
            // lblBeitragsdynamik
            // 
            this.lblBeitragsdynamik.Location = new System.Drawing.Point(0, 0);
            this.lblBeitragsdynamik.Name = "lblBeitragsdynamik";
            this.lblBeitragsdynamik.Size = new System.Drawing.Size(102, 22);
            this.lblBeitragsdynamik.TabIndex = 3;
            this.lblBeitragsdynamik.Text = "Beitragsdynamik:";
            // 
            // lblJahresbeitrag
            // 
            this.lblJahresbeitrag.Location = new System.Drawing.Point(0, 0);
            this.lblJahresbeitrag.Name = "lblJahresbeitrag";
            this.lblJahresbeitrag.Size = new System.Drawing.Size(233, 22);
            this.lblJahresbeitrag.TabIndex = 1;
            this.lblJahresbeitrag.Text = "Beitrag pro Monat (im Beginnjahr):";
            // 
            // lblRentenbeginn
            // 
            this.lblRentenbeginn.Location = new System.Drawing.Point(0, 0);
            this.lblRentenbeginn.Name = "lblRentenbeginn";
            this.lblRentenbeginn.Size = new System.Drawing.Size(143, 22);
            this.lblRentenbeginn.TabIndex = 7;
            this.lblRentenbeginn.Text = "Auszahlungsjahr:";
            // 
            // lblBeitragsfreieJahre
            // 
            this.lblBeitragsfreieJahre.Location = new System.Drawing.Point(0, 0);
            this.lblBeitragsfreieJahre.Name = "lblBeitragsfreieJahre";
            this.lblBeitragsfreieJahre.Size = new System.Drawing.Size(218, 22);
            this.lblBeitragsfreieJahre.TabIndex = 9;
            this.lblBeitragsfreieJahre.Text = "Beitragszahlungsdauer (in Jahren):";
            // 
            // rbklassisch
            // 
            this.rbklassisch.Checked = true;
            this.rbklassisch.Location = new System.Drawing.Point(273, 0);
            this.rbklassisch.Name = "rbklassisch";
            this.rbklassisch.Size = new System.Drawing.Size(86, 22);
            this.rbklassisch.TabIndex = 5;
            this.rbklassisch.TabStop = true;
            this.rbklassisch.Text = "klassisch";
            this.rbklassisch.CheckedChanged += new EventHandler(this.rbklassisch_CheckedChanged);
            // 
            // rbFondsgebunden
            // 
            this.rbFondsgebunden.Location = new System.Drawing.Point(367, 0);
            this.rbFondsgebunden.Name = "rbFondsgebunden";
            this.rbFondsgebunden.Size = new System.Drawing.Size(114, 22);
            this.rbFondsgebunden.TabIndex = 6;
            this.rbFondsgebunden.Text = "fondsgebunden";
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new System.Drawing.Point(0, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new System.Drawing.Size(95, 22);
            this.lblProduktvariante.TabIndex = 11;
            this.lblProduktvariante.Text = "Produktvariante:";
            // 
            // cbBeitragsZahlungsdauer
            // 
            this.cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBeitragsZahlungsdauer.Location = new System.Drawing.Point(273, 0);
            this.cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            this.cbBeitragsZahlungsdauer.Size = new System.Drawing.Size(48, 21);
            this.cbBeitragsZahlungsdauer.TabIndex = 3;
            this.cbBeitragsZahlungsdauer.ValueChanged += new EventHandler(this.cbBeitragszahlungsdauer_SelectedIndexChanged);
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlBAVAG);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel4);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel6);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel7);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(20, 57);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(493, 198);
            this.flowLayoutPanel1.TabIndex = 16;
            // 
            // panel1
            // 
            this.panel1.ClientArea.Controls.Add(this.lblBeitragsbeginn);
            this.panel1.ClientArea.Controls.Add(this.neBeitragbeginnJahr);
            this.panel1.Location = new System.Drawing.Point(4, 4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(485, 22);
            this.panel1.TabIndex = 0;
            // 
            // panel2
            // 
            this.panel2.ClientArea.Controls.Add(this.lblJahresbeitrag);
            this.panel2.ClientArea.Controls.Add(this.neJahresbeitrag);
            this.panel2.Location = new System.Drawing.Point(4, 30);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(485, 22);
            this.panel2.TabIndex = 1;
            // 
            // pnlBAVAG
            // 
            this.pnlBAVAG.ClientArea.Controls.Add(this.label1);
            this.pnlBAVAG.ClientArea.Controls.Add(this.neBeitragBAVAG);
            this.pnlBAVAG.Location = new System.Drawing.Point(4, 56);
            this.pnlBAVAG.Name = "pnlBAVAG";
            this.pnlBAVAG.Size = new System.Drawing.Size(485, 22);
            this.pnlBAVAG.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(233, 22);
            this.label1.TabIndex = 2;
            this.label1.Text = "AG-Beitrag pro Monat (im Beginnjahr):";
            // 
            // neBeitragBAVAG
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitragBAVAG.Appearance = appearance5;
            this.neBeitragBAVAG.AutoSize = false;
            this.neBeitragBAVAG.Location = new System.Drawing.Point(273, 0);
            this.neBeitragBAVAG.Name = "neBeitragBAVAG";
            this.neBeitragBAVAG.PromptChar = ' ';
            this.neBeitragBAVAG.Size = new System.Drawing.Size(96, 22);
            this.neBeitragBAVAG.TabIndex = 3;
            this.neBeitragBAVAG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitragBAVAG.Validated += new EventHandler(this.neBeitragBAVAG_Validated);
            // 
            // panel4
            // 
            this.panel4.ClientArea.Controls.Add(this.lblBeitragsdynamik);
            this.panel4.ClientArea.Controls.Add(this.neBeitragsdynamik);
            this.panel4.Location = new System.Drawing.Point(4, 82);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(485, 22);
            this.panel4.TabIndex = 1;
            // 
            // panel5
            // 
            this.panel5.ClientArea.Controls.Add(this.lblBeitragsfreieJahre);
            this.panel5.ClientArea.Controls.Add(this.cbBeitragsZahlungsdauer);
            this.panel5.Location = new System.Drawing.Point(4, 108);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(485, 22);
            this.panel5.TabIndex = 1;
            // 
            // panel6
            // 
            this.panel6.ClientArea.Controls.Add(this.lblRentenbeginn);
            this.panel6.ClientArea.Controls.Add(this.neFaelligkeitsJahr);
            this.panel6.Location = new System.Drawing.Point(4, 134);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(485, 22);
            this.panel6.TabIndex = 1;
            // 
            // panel7
            // 
            this.panel7.ClientArea.Controls.Add(this.lblProduktvariante);
            this.panel7.ClientArea.Controls.Add(this.rbklassisch);
            this.panel7.ClientArea.Controls.Add(this.rbFondsgebunden);
            this.panel7.Location = new System.Drawing.Point(4, 160);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(485, 22);
            this.panel7.TabIndex = 1;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Rentenberechnung
            // 
            this.ClientSize = new System.Drawing.Size(530, 294);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "Rentenberechnung";
            this.FormClosing += new FormClosingEventHandler(this.Rentenberechnung_FormClosing);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.flowLayoutPanel1, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neJahresbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFaelligkeitsJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragbeginnJahr)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.pnlBAVAG.ClientArea.ResumeLayout(false);
            this.pnlBAVAG.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragBAVAG)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
