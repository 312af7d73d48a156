/*
 * Shows the saving-phase contributions of one annuity product as a grid, with a second grid whose
 * column headers hold the totals and a label with the overall subsidy rate. Setting
 * Versorgungsweg, changing ShowKapital and switching the period radio buttons all lead to fillGUI,
 * which rebuilds both grids from the product's output each time. The monatswerte flag is written
 * only by the radio handler and read in fillGUI to pick monthly or yearly values for each year.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Financial.Types;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    /// <summary>
    /// Contributions of a pension product year by year in the saving phase: maximum subsidised
    /// contribution, gross contribution, employer subsidy, tax and social-insurance savings, net
    /// contribution and (with ShowKapital) the saved capital, with the totals and the overall
    /// subsidy rate; per year or per month.
    /// </summary>
    public class BeitraegeAnsparphase : UIBasisControl
    {
        private VersorgungswegRente versorgungsweg;
        private bool onlyJahreswerte;
        private bool locationFoerderQuoteOriginal;
        private bool showKapital = true;
        /// <summary>
        /// Written only in rdbProMonat_CheckedChanged; fillGUI passes it to getAnsparphaseWerte for
        /// every row.
        /// </summary>
        private bool monatswerte;

        private RadioButton rdbProJahr;
        private RadioButton rdbProMonat;
        private UltraLabel lblFoerderquote;
        private MainGrid fgBeitraege;
        private MainGrid fgBeitraegeSummen;

        public BeitraegeAnsparphase()
        {
            InitializeComponent();
            setVisualStyle();
            // rdbProMonat is still unchecked here, so its handler does not run and monatswerte
            // keeps its default false.
            rdbProJahr.Checked = true;
        }

        /// <summary>
        /// The product; setting it fills the table.
        /// </summary>
        public VersorgungswegRente Versorgungsweg
        {
            get { return versorgungsweg; }
            set
            {
                versorgungsweg = value;
                // A null product leaves the grids showing the previous product, because fillGUI is
                // skipped.
                if (value != null) fillGUI();
            }
        }

        /// <summary>
        /// Only yearly values: the choice of monthly values is hidden.
        /// </summary>
        public bool OnlyJahreswerte
        {
            get { return onlyJahreswerte; }
            set
            {
                onlyJahreswerte = value;
                rdbProJahr.Visible = !value;
                rdbProMonat.Visible = !value;
                // Checking the year button unchecks the month button in the same container, so its
                // CheckedChanged handler clears monatswerte and refills the grid.
                if (value && monatswerte)
                {
                    rdbProJahr.Checked = true;
                }
            }
        }

        /// <summary>
        /// The subsidy rate shows in its original place beside the period choice; otherwise below
        /// the table.
        /// </summary>
        public bool LocationFoerderQuoteOriginal
        {
            get { return locationFoerderQuoteOriginal; }
            set
            {
                locationFoerderQuoteOriginal = value;
                // The first point sits beside the radio buttons; the second lies below the totals
                // grid, which ends at y 280.
                lblFoerderquote.Location = value ? new System.Drawing.Point(250, 4) : new System.Drawing.Point(4, 284);
            }
        }

        /// <summary>
        /// Whether the column of the saved capital shows.
        /// </summary>
        public bool ShowKapital
        {
            get { return showKapital; }
            set
            {
                showKapital = value;
                // Without a product the flag is only stored and takes effect when Versorgungsweg
                // is set.
                if (versorgungsweg != null) fillGUI();
            }
        }

        /// <summary>
        /// True when monthly values are shown.
        /// </summary>
        public bool getMonatswerte()
        {
            return monatswerte;
        }

        public override void fillGUI()
        {
            if (versorgungsweg == null)
            {
                return;
            }
            VersorgungswegeOutput output = versorgungsweg.getVersorgungsweg();
            Kapitalwerte werteVI = output.getVersorgungVI().getKapitalwerte();
            OutputEndKapitalwertEinerZahlungsreihe kapitalwerte = werteVI.getKapitalwertAlleJahre();
            // The private pension paid as capital is calculated as a capital product, which keeps its yearly capital
            // before the final tax deduction; its last year shows the payout after that deduction, as the report prints
            // this table.
            bool kapitalauszahlung = versorgungsweg.getRententyp() == Rententyp.KLASSISCHE_RENTE_KAPITAL;
            if (kapitalauszahlung)
            {
                kapitalwerte = werteVI.getKapitalWertVorEndSteuerabschlagAlleJahre();
            }

            IListJN<object[]> data = new ListJN<object[]>();
            foreach (Ansparphase jahr in output.getVersorgungVI().getAnsparphase())
            {
                Ansparphase werte = jahr.getAnsparphaseWerte(monatswerte);
                // With no capital series every row gets 0; ShowKapital only hides the column, and
                // the values are still computed.
                decimal kapital = kapitalwerte == null ? 0M : ListHelper.getJahresWertEndKapitalwertEinerZahlungsreihe(kapitalwerte.getAlleJahre(), jahr.getEinzahlungsjahr());
                // Only for capital payout: the row whose year equals the last year of the series,
                // e.g. 2045 in 2030..2045, shows the capital at pension start instead. This reads
                // the last entry, so the series must not be empty when it is not null.
                if (kapitalauszahlung && kapitalwerte != null && jahr.getEinzahlungsjahr() == kapitalwerte.getAlleJahre().get(kapitalwerte.getAlleJahre().size() - 1).getJahr())
                {
                    kapital = werteVI.getKapitalwertRentenBeginnJahr();
                }
                // The array order must match the column list below; adding or moving a value means
                // changing both.
                data.add(new object[] {
                    jahr.getEinzahlungsjahr(),
                    werte.getSparleistungMaximalFoerderbar(),
                    werte.getSparleistung(),
                    werte.getArbeitgeberFoerderung(),
                    werte.getSteuerersparnis(),
                    werte.getSozialversicherungsersparnis(),
                    werte.getNettobeitrag(),
                    kapital });
            }

            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            // The widths 53 and 100 equal those of the totals columns, so each total sits under
            // its column; the capital column has no total.
            spalten.add(new GridColumnDescription("Jahr", typeof(int), 53, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Maximal-\nbeitrag", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Brutto-\nbeitrag", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Zuschuss", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Steuer-\nersparnis", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Sozialvers.-\nersparnis", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Netto-\nbeitrag", typeof(decimal), 100, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("angespartes\nKapital", typeof(decimal), 120, "C2", showKapital, GridColumnDescription.TextAlignment.RIGHT));
            fgBeitraege.setData(spalten, data);
            // Two header lines because the captions contain a line break.
            fgBeitraege.DisplayLayout.Bands[0].ColHeaderLines = 2;
            fgBeitraege.DisplayLayout.Scrollbars = Scrollbars.Vertical;

            // The totals line up under the columns of the table, as headers of an empty grid.
            AnsparphaseSummen summen = output.getVersorgungGesamt().getAnsparphasesummen();
            IListJN<GridColumnDescription> summenSpalten = new ListJN<GridColumnDescription>();
            summenSpalten.add(new GridColumnDescription("Summe", typeof(string), 53, string.Empty, true));
            // Empty header: the maximum contribution has no total.
            summenSpalten.add(new GridColumnDescription(string.Empty, typeof(string), 100, string.Empty, true));
            summenSpalten.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSparleistung(), "€"), typeof(string), 100, string.Empty, true));
            summenSpalten.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeArbeitgeberfoerderung(), "€"), typeof(string), 100, string.Empty, true));
            summenSpalten.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSteuerersparnis(), "€"), typeof(string), 100, string.Empty, true));
            summenSpalten.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSozialversicherungsersparnis(), "€"), typeof(string), 100, string.Empty, true));
            summenSpalten.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeNettobeitrag(), "€"), typeof(string), 100, string.Empty, true));
            // A null row list leaves only the header row, which carries the totals.
            fgBeitraegeSummen.setData(summenSpalten, null);
            fgBeitraegeSummen.DisplayLayout.Scrollbars = Scrollbars.None;

            lblFoerderquote.Text = "Gesamtförderquote: " + FormatJN.ProzentWert(summen.getGesamtFoerderquote());
        }

        private void rdbProMonat_CheckedChanged(object sender, EventArgs e)
        {
            // True only when the month button is checked and the year button is not.
            monatswerte = rdbProMonat.Checked && !rdbProJahr.Checked;
            fillGUI();
        }

        /// <summary>
        /// Only the month button gets a CheckedChanged handler; because the two buttons share this
        /// container, every switch between them changes the month button's state and so reaches the
        /// handler. The table ends at y 248 (28 + 220), just above the totals grid at 250.
        /// </summary>
        private void InitializeComponent()
        {
            rdbProJahr = new RadioButton();
            rdbProMonat = new RadioButton();
            lblFoerderquote = new UltraLabel();
            fgBeitraege = new MainGrid();
            fgBeitraegeSummen = new MainGrid();
            SuspendLayout();
            rdbProJahr.Text = "pro Jahr";
            rdbProJahr.Location = new System.Drawing.Point(4, 4);
            rdbProJahr.Size = new System.Drawing.Size(90, 20);
            rdbProMonat.Text = "pro Monat";
            rdbProMonat.Location = new System.Drawing.Point(100, 4);
            rdbProMonat.Size = new System.Drawing.Size(100, 20);
            rdbProMonat.CheckedChanged += rdbProMonat_CheckedChanged;
            lblFoerderquote.Location = new System.Drawing.Point(4, 284);
            lblFoerderquote.Size = new System.Drawing.Size(400, 18);
            fgBeitraege.Location = new System.Drawing.Point(4, 28);
            fgBeitraege.Size = new System.Drawing.Size(890, 220);
            fgBeitraege.Name = "fgBeitraege";
            fgBeitraegeSummen.Location = new System.Drawing.Point(4, 250);
            fgBeitraegeSummen.Size = new System.Drawing.Size(890, 30);
            fgBeitraegeSummen.Name = "fgBeitraegeSummen";
            Controls.Add(rdbProJahr);
            Controls.Add(rdbProMonat);
            Controls.Add(lblFoerderquote);
            Controls.Add(fgBeitraege);
            Controls.Add(fgBeitraegeSummen);
            Name = "BeitraegeAnsparphase";
            Size = new System.Drawing.Size(900, 307);
            ResumeLayout(false);
        }
    }
}
