/*
 * Shows a detail analysis for one Wohn-Riester contract type in up to three tabs: saving phase,
 * loan phase and taxation phase. The constructor reads the scenario from the current client, sets
 * the title and loan figures, hides tabs that do not apply and loads the phase lists into fields
 * once. fillGUI turns those lists into detail grids, header-only totals grids and charts, and runs
 * again whenever a "Tabelle" radio button changes. The contract type and whether the saving period
 * is zero decide which lists are null, which columns show and which titles are used. These tests
 * are repeated in the constructor, the fill methods and DruckeAnalyse, so they must stay
 * consistent. Printing builds a report for one phase and opens it in a modal preview.
 */
using Common_UI.ApplicationImplementation.Base;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Tool_Core.WRR.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_Base.Types.Finance;
using EvraRia.Collection;
using Common_UI.Components.Grids;
using Tool_Core.WRR.Types;
using EvraRia.Util;
using Common_Base.Charting.ChartUtil;
using Tool_Print.WRR.Print;
using Common_Base.Application;
using Common_Core.UserConfig;
using Common_Base.Print;
using Common_UI.ApplicationFrames;

namespace Tool_UI.WRR.ApplicationFrames
{
    /// <summary>
    /// Detail dialog for one contract type. It shows the saving, loan and taxation phases as tables
    /// with a totals row, or as charts, and prints each phase as a report.
    /// </summary>
    public class DetailAnalysen : UIDetailmasken 
    {
        /// <summary>
        /// Set once in the constructor; all later reads of the saving period, the loan figures and
        /// the phase totals go through this reference.
        /// </summary>
        private WRRSzenario szenario;
        /// <summary>
        /// Fixed for the dialog's lifetime. Every fill method, the totals rows and DruckeAnalyse
        /// branch on it.
        /// </summary>
        private WohnRiesterVertragsart vertragsArt;

        /// <summary>
        /// Per-year rows for vertragsArt; null when the saving period is zero.
        /// </summary>
        private IListJN<AnsparphaseWohnRiester> ansparphaseListe;
        /// <summary>
        /// Saving-phase rows of the unsubsidised variant. Filled only for subsidised types, and
        /// read only as the comparison series of the saving chart.
        /// </summary>
        private IListJN<AnsparphaseWohnRiester> ansparphaseListeOhneRiester;
        /// <summary>
        /// Loan-phase rows. Loaded for every type, because the loan tab is never hidden.
        /// </summary>
        private IListJN<DarlehensphaseWohnRiester> darlehensphaseListe;
        /// <summary>
        /// Taxation-phase rows; null for Ohne_Riester, whose taxation tab is hidden.
        /// </summary>
        private IListJN<RentenphaseWohnRiester> rentenphaseListe;

        #region Designer-Generated Code
        private IContainer components;
        private UltraPanel pnlAnsparphase;
        private UltraLabel label1;
        private RadioButton rdbGrafikAnsparphase;
        private RadioButton rdbTabelleAnsparphase;
        private Steema.TeeChart.TChart chartAnsparphase;
        private UltraPanel pnlTabelleDarlehensphase;
        private UltraPanel pnlDarlehensphase;
        private UltraLabel label2;
        private RadioButton rdbGrafikDarlehensphase;
        private RadioButton rdbTabelleDarlehensphase;
        private UltraPanel pnlGrafikDarlehensphase;
        private UltraPanel pnlGrafikAnsparphase;
        private UltraPanel pnlTabelleAnsparphase;
        private Steema.TeeChart.TChart chartDarlehensphase;
        private global::Infragistics.Win.Misc.UltraLabel label4;
        private global::Infragistics.Win.Misc.UltraLabel label3;
        protected global::Common_UI.Components.Input.CurrencyInput neBankdarlehen;
        protected global::Common_UI.Components.Input.CurrencyInput neBauspardarlehen;
        private global::Infragistics.Win.Misc.UltraPanel pnlBankdarlehen;
        private global::Infragistics.Win.Misc.UltraPanel pnlBauspardarlehen;
        private UltraPanel pnlInflation;
        private UltraLabel label5;
        protected global::Common_UI.Components.Input.PercentageInput neInflation;
        private UltraPanel pnlRentenphase;
        private UltraPanel pnlBausparsumme;
        private global::Infragistics.Win.Misc.UltraLabel label6;
        protected global::Common_UI.Components.Input.CurrencyInput neBausparsumme;
        public global::Common_UI.ButtonControls.PrintButton btnDruckenAnsparphase;
        public global::Common_UI.ButtonControls.PrintButton btnDruckenDarlehensphase;
        public global::Common_UI.ButtonControls.PrintButton btnDruckenRentenphase;
        /// <summary>
        /// Tabs are looked up by their Key strings ("utabAnsparphase", "utabRentenphase") in the
        /// constructor, so renaming a key in the designer breaks those lookups.
        /// </summary>
        private UltraTabControl utabCtrlDetailAnalysen;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl utabAnsparphase;
        private UltraTabPageControl utabDarlehensphase;
        private UltraTabPageControl utabRentenphase;
        /// <summary>
        /// Each phase pairs a detail grid with a one-row totals grid right below it. The detail
        /// grid starts at y = 13 and is 345 px high, so it ends at y = 358, where the totals grid
        /// begins.
        /// </summary>
        private MainGrid fgAnsparphaseSummen;
        private MainGrid fgAnsparphase;
        /// <summary>
        /// The loan totals grid is 960 px wide like the detail grid above it, and both are anchored
        /// left and right so they stretch together.
        /// </summary>
        private MainGrid fgDarlehensphaseSummen;
        private MainGrid fgDarlehensphase;
        private MainGrid fgRentenphase;
        private MainGrid fgRentenphaseSummen;

        #endregion Designer-Generated Code

        /// <summary>
        /// The contract type decides the title, the loan figures shown, and which tabs and lists
        /// exist. The scenario is taken from the current client, so one must be loaded before this
        /// dialog opens.
        /// </summary>
        public DetailAnalysen(WohnRiesterVertragsart v)
        {
            // InitializeComponent must come first, since the body writes to tabs, labels and
            // inputs it creates. It sets each "Tabelle" button's Checked = true before attaching
            // CheckedChanged, so fillGUI does not run before the lists below are loaded.
            InitializeComponent();

            this.setVisualStyle();
            this.registerKeyEventHandler(this);

            // The explicit cast throws InvalidCastException if the client's scenario is of another
            // type.
            szenario = (WRRSzenario)Kunde.getSzenario();
            vertragsArt = v;
            
            // The taxation phase applies only to subsidised contracts, so its tab is hidden
            // without subsidy. The key string must match the tab Key set in InitializeComponent.
            if(v == WohnRiesterVertragsart.Ohne_Riester )  
            {
                utabCtrlDetailAnalysen.Tabs["utabRentenphase"].Visible = false;
            }

            // Each branch sets the title and the read-only loan fields. The two Bausparvertrag
            // types each pick one of two titles by whether the saving period is zero; withdrawal
            // has a single title.
            if(v == WohnRiesterVertragsart.Ohne_Riester)
            {
                // A saving period of zero means financing without a building-savings contract, so
                // the title leaves out the contract.
                if(szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                {
                    lblTitel.Text = "Finanzierung ohne Riester-Förderung";
                }
                else
                {
                    lblTitel.Text = "Baufinanzierung mit Bausparvertrag (ohne Wohn-Riester)";
                }

                // These read-only amount fields are set only here; fillGUI never refreshes them,
                // so they keep the values from the dialog's opening.
                neBauspardarlehen.Value = szenario.getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragOhneRiester();
                neBankdarlehen.Value = szenario.getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragOhneRiester();
                neBausparsumme.Value = szenario.getVersorgungsWegWohnRiester().getBausparsumme_BausparvertragOhneRiester();
            }

            // The branches test the type one by one, and each type matches exactly one of the
            // three.
            if(v == WohnRiesterVertragsart.Mit_Riester_Mit_Bausparvertrag)
            {
                if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                {
                    lblTitel.Text = "Finanzierung mit Riester-Förderung";
                }
                else
                {
                    lblTitel.Text = "Baufinanzierung mit Riester-Bausparvertrag";
                }

                neBauspardarlehen.Value = szenario.getVersorgungsWegWohnRiester().getBauspardarlehen_BausparvertragMitRiester();
                neBankdarlehen.Value = szenario.getVersorgungsWegWohnRiester().getBankdarlehen_BausparvertragMitRiester();
                neBausparsumme.Value = szenario.getVersorgungsWegWohnRiester().getBausparsumme_BausparvertragMitRiester();
            }

            if(v == WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme)
            {
                // Withdrawal from a pension contract has no building-savings loan or sum. Only the
                // bank loan is filled, and the sum panel is hidden.
                lblTitel.Text = "Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag ";
                // neBauspardarlehen is not set for withdrawal; its panel is hidden later in
                // fillfgDarlehensphase, so no stale value shows.
                neBankdarlehen.Value = szenario.getVersorgungsWegWohnRiester().getBankdarlehen_RiesterRentenVertrag();

                pnlBausparsumme.Visible = false;
            }

            // With no saving period, ansparphaseListe stays null and the saving tab is hidden.
            // fillGUI checks the same condition before it touches the list.
            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
            {
                utabCtrlDetailAnalysen.Tabs["utabAnsparphase"].Visible = false;
            }
            else
            {
                ansparphaseListe = szenario.getAnsparphaseWohnRiester(vertragsArt);
            }
            // The loan list does not depend on the saving period, so fillfgDarlehensphase and the
            // loan chart can run for every type without a null check.
            darlehensphaseListe = 
                szenario.getDarlehensphaseWohnRiester(vertragsArt);

            // rentenphaseListe and the comparison list without subsidy are loaded only for
            // subsidised contracts. For Ohne_Riester both stay null, and fillGUI and
            // createChartAnsparphase must not run on them.
            if(v != WohnRiesterVertragsart.Ohne_Riester){
                // The taxation list is fetched for the dialog's own type, so Entnahme and
                // Bausparvertrag each get their own rows.
                rentenphaseListe = szenario.getRentenphaseWohnRiester(vertragsArt);
                
                // The saving-phase chart sets this unsubsidised series beside the subsidised one,
                // so it is always loaded for the plain contract type.
                ansparphaseListeOhneRiester = szenario.getAnsparphaseWohnRiester(WohnRiesterVertragsart.Ohne_Riester); 
            }

            // The first fill runs inside the constructor before the dialog is shown; later fills
            // come only from the radio handlers.
            fillGUI();
        }

        /// <summary>
        /// Rebuilds every grid and chart from the lists loaded in the constructor. Each radio
        /// toggle calls it again. Each fill method shows the table or chart panel to match the
        /// radio buttons, so the whole view is redrawn every time.
        /// </summary>
        public void fillGUI()
        {
            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0)
            {
                // The saving grid and its totals are filled only when the saving tab exists, since
                // ansparphaseListe is null otherwise.
                fillfgAnsparphase();
                fillfgAnsparphaseSummen();
                // No chart is built without subsidy, since there is nothing to compare.
                // fillfgAnsparphase hides the table/chart switch for that case.
                if (vertragsArt != WohnRiesterVertragsart.Ohne_Riester)
                {
                    createChartAnsparphase();
                }
            }
            // The loan table, totals and chart are all rebuilt on every call, whichever view is
            // selected, so switching views shows current content.
            fillfgDarlehensphase();
            fillfgDarlehensphaseSummen();
            createChartDarlehensphase();
            
            if (vertragsArt != WohnRiesterVertragsart.Ohne_Riester)
            {
                // The taxation tab has no chart or view switch, so only its two grids are filled.
                fillfgRentenphase();
                fillfgRentenphaseSummen();

                // Inflation is shown read-only at a fixed 2 %. It is set again on every rebuild,
                // so no entry would last past a toggle.
                neInflation.Value = 0.02m;
            }
        }

        /// <summary>
        /// Builds a new chart through ChartFactory on each call and assigns it to the TChart, then
        /// repaints it.
        /// </summary>
        private void createChartDarlehensphase()
        {
            // The saving period is passed so the chart can leave out the building-savings series,
            // as the grid does when the period is zero.
            chartDarlehensphase.Chart = ChartFactory.createChartDarlehensphaseWohnRiester(darlehensphaseListe, vertragsArt, szenario.getVersorgungsWegWohnRiester().getAnsparDauer());
            chartDarlehensphase.Refresh();
        }

        private void createChartAnsparphase()
        {
            // The unsubsidised series is passed first and the contract's own series second. The
            // first list is null for Ohne_Riester, and fillGUI keeps that case out.
            chartAnsparphase.Chart = ChartFactory.createBarChartAnsparphaseWohnRiester(ansparphaseListeOhneRiester, ansparphaseListe, vertragsArt);
            chartAnsparphase.Refresh();
        }

        private void fillfgAnsparphase()
        {
            // Without subsidy no saving-phase chart exists, so the table/chart switch is hidden
            // and the table stays in view.
            if (vertragsArt == WohnRiesterVertragsart.Ohne_Riester)
            {
                pnlAnsparphase.Visible = false;
            }

            // Printing works from the table view only, so the print button is shown only with the
            // table.
            if (rdbTabelleAnsparphase.Checked)
            {
                pnlGrafikAnsparphase.Visible = false;
                pnlTabelleAnsparphase.Visible = true;
                btnDruckenAnsparphase.Visible = true;
            }
            else
            {
                pnlTabelleAnsparphase.Visible = false;
                pnlGrafikAnsparphase.Visible = true;
                btnDruckenAnsparphase.Visible = false;
            }

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            // Each GridColumnDescription is given caption, cell type, width in pixels, format,
            // visibility and further options. "C2" is the .NET currency format with two decimals,
            // for example 1234.5 shows as 1.234,50 € under a German culture.
            columns.add(new GridColumnDescription("Jahr", typeof(int), 50, string.Empty, true, null, false));
            // Subsidy columns are hidden for Ohne_Riester. Widths and visibility must stay the
            // same as in fillfgAnsparphaseSummen, because the totals grid lines up under these
            // columns by position.
            columns.add(new GridColumnDescription("Maximaler Beitrag", typeof(decimal), 121, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            // Gross contribution and capital stay visible for every type, since they also exist
            // without subsidy.
            columns.add(new GridColumnDescription("Bruttobeitrag", typeof(decimal), 88, "C2", true, null, false));
            columns.add(new GridColumnDescription("Zulage", typeof(decimal), 65, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Eigenbeitrag", typeof(decimal), 89, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Steuerersparnis", typeof(decimal), 106, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Nettobeitrag", typeof(decimal), 87, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Kapital", typeof(decimal), 111, "C2", true, null, false));


            IListJN<object[]> dataRows = new ListJN<object[]>();
            // Each row's cells must follow the column order above: eight values for eight columns.
            foreach(AnsparphaseWohnRiester j in ansparphaseListe){
                // For Ohne_Riester the subsidy values are still put into the row; only their
                // columns are hidden, so the eight-cell layout never changes.
                dataRows.add(new object[] { j.getJahr(),j.getSparleistungMaximalFoerderbar(), j.getSparleistung(), j.getZulagen(), j.getEigenbeitrag(), j.getSteuerersparnis(), j.getNettobeitrag(), j.getKapitalWert() });
            }
            // Columns and rows are passed together on every fill; nothing from the previous fill
            // is reused here.
            fgAnsparphase.setData(columns, dataRows);
        }

        private void fillfgDarlehensphase()
        {

            // Unlike the saving phase, the view switch is never hidden here, because a loan chart
            // exists for every contract type.
            if (rdbTabelleDarlehensphase.Checked)
            {
                pnlGrafikDarlehensphase.Visible = false;
                pnlTabelleDarlehensphase.Visible = true;

                btnDruckenDarlehensphase.Visible = true;
            }
            else
            {
                pnlTabelleDarlehensphase.Visible = false;
                pnlGrafikDarlehensphase.Visible = true;

                btnDruckenDarlehensphase.Visible = false;
            }

            // Building-savings loan figures do not exist for withdrawal, or when there is no
            // saving period. The same test hides the two grid columns below and their totals.
            if(vertragsArt == WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme || szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
            {
                pnlBauspardarlehen.Visible = false;
            }

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            // Nine columns in all, with widths 50, 124, 122, 105, 105, 99, 116, 96 and 120. That
            // adds up to 937 px, within the 960 px grid.
            columns.add(new GridColumnDescription("Jahr", typeof(int), 50, string.Empty, true, null, false));
            // Keep widths and visibility equal to fillfgDarlehensphaseSummen so the totals sit
            // under the right columns.
            columns.add(new GridColumnDescription("Tilgung Bauspardarl.", typeof(decimal), 124, "C2", (vertragsArt != WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme && szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0), null, false));
            columns.add(new GridColumnDescription("Zinsen Bauspardarl.", typeof(decimal), 122, "C2", (vertragsArt != WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme && szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0), null, false));
            columns.add(new GridColumnDescription("Tilgung Bankdarl.", typeof(decimal), 105, "C2", true, null, false));
            columns.add(new GridColumnDescription("Zinsen Bankdarl.", typeof(decimal), 105, "C2", true, null, false));
            // The Riester columns are hidden only for Ohne_Riester. Withdrawal keeps them, because
            // it is subsidised even without a building-savings loan.
            columns.add(new GridColumnDescription("Riester-Beitrag", typeof(decimal), 99, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Riester-Förderung", typeof(decimal), 116, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
            columns.add(new GridColumnDescription("Eigenaufwand", typeof(decimal), 96, "C2", true, null, false));
            columns.add(new GridColumnDescription("Wohnförderkonto", typeof(decimal), 120, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, null, false));
                    

            IListJN<object[]> dataRows = new ListJN<object[]>();
            // One row per entry of darlehensphaseListe, in the order the scenario returns them.
            foreach (DarlehensphaseWohnRiester k in darlehensphaseListe)
            {
                // Nine values in column order. The Riester cells are filled even when their
                // columns are hidden.
                dataRows.add(new object[] {k.getJahr(),k.getTilgungBauspardarlehen(),k.getZinslastBauspardarlehen(),k.getTilgungBankdarlehen(),k.getZinslastBankdarlehen(),
                                            k.getSparleistungDarlehensphase(),k.getRiesterFoerderungDarlehensphase(),k.getEigenerFinanzierungsaufwandDarlehensphase(),k.getStandWohnfoerderkonto()});
            }
            fgDarlehensphase.setData(columns, dataRows);
        }

        /// <summary>
        /// Called only for subsidised contracts. rentenphaseListe is null otherwise.
        /// </summary>
        private void fillfgRentenphase()
        {

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            columns.add(new GridColumnDescription("Jahr", typeof(int), 50, string.Empty, true, null, false));
            // Widths 50 + 144 + 94 + 200 = 488 px; fillfgRentenphaseSummen repeats these widths so
            // its one total lines up.
            columns.add(new GridColumnDescription("zu versteuernder Betrag", typeof(decimal), 144, "C2", true, null, false));
            columns.add(new GridColumnDescription("Riester-Steuer", typeof(decimal), 94, "C2", true, null, false));
            columns.add(new GridColumnDescription("Riester-Steuer (inflationsbereinigt)", typeof(decimal), 200, "C2", true, null, false));

            IListJN<object[]> dataRows = new ListJN<object[]>();
            foreach (RentenphaseWohnRiester l in rentenphaseListe)
            {
                // The fourth value fills the inflation-adjusted column, the only column that gets
                // a total.
                dataRows.add(new object[] { l.getJahr(), l.getZuVersteuernderRiesterBetrag(), l.getRiesterSteuer(), l.getRiesterSteuerungAbgezinst() });
            }
            fgRentenphase.setData(columns, dataRows);

        }

        /// <summary>
        /// The totals row is built as a header-only grid. Each total is put into a column caption
        /// as formatted text, and no data rows are passed. Column i has the same width as column i
        /// of fgAnsparphase, so each total sits under its column, for example 88 px under
        /// "Bruttobeitrag".
        /// </summary>
        private void fillfgAnsparphaseSummen()
        {
            // Without subsidy the totals are left out entirely, and the grid is hidden before any
            // sums are fetched.
            if(vertragsArt == WohnRiesterVertragsart.Ohne_Riester){
                fgAnsparphaseSummen.Visible = false;
                return;
            }

            // The totals come from the scenario for this contract type; they are not added up from
            // the grid rows here.
            AnsparphaseWohnRiesterSumme summen = szenario.getAnsparphaseSummeWohnRiester(vertragsArt);

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            // "Summe" sits under "Jahr" with the same 50 px width.
            columns.add(new GridColumnDescription("Summe", typeof(string), 50, string.Empty, true, null, false));
            // Blank caption under "Maximaler Beitrag". This column has no total but must keep its
            // width so the later totals stay aligned.
            columns.add(new GridColumnDescription(string.Empty, typeof(string), 121, string.Empty, true, null, false));
            // The first total starts at x = 50 + 121 = 171 px, the offset of "Bruttobeitrag" in
            // fgAnsparphase. Totals are preformatted text with a € sign and right alignment,
            // because they are shown as header captions rather than as C2 cells.
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSparleistung(), "€"), typeof(string), 88, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeZulagen(), "€"), typeof(string), 65, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeEigenbeitrag(), "€"), typeof(string), 89, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSteuerersparnis(), "€"), typeof(string), 106, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.setSummeNettobeitrag(), "€"), typeof(string), 87, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            // Blank placeholder under "Kapital", which has no total.
            columns.add(new GridColumnDescription(string.Empty, typeof(string), 111, string.Empty, true, null, false));

            // The empty row list leaves only the header, which carries the totals; the 20 px grid
            // height fits that single line.
            fgAnsparphaseSummen.setData(columns, new ListJN<Object[]>());
        }


        /// <summary>
        /// Header-only totals row in the same way. Widths and visibility must match
        /// fgDarlehensphase column for column: 50, 124, 122, 105, 105, 99, 116, 96, 120.
        /// </summary>
        private void fillfgDarlehensphaseSummen()
        {
            // Unlike the saving totals, this runs for every type, Ohne_Riester included, matching
            // the loan grid that is always filled.
            DarlehensphaseWohnRiesterSumme summen = szenario.getDarlehensphaseSummeWohnRiester(vertragsArt);

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            columns.add(new GridColumnDescription("Summe", typeof(string), 50, string.Empty, true, null, false));
            // The building-savings loan total uses the same visibility test as the grid column
            // above it. Otherwise the totals would shift by one column.
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getBauspardarlehen(), "€"), typeof(string), 124, string.Empty, (vertragsArt != WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme && szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0), GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeZinslastBauspardarlehen(), "€"), typeof(string), 122, string.Empty, (vertragsArt != WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme && szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0), GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            // The bank-loan totals, like the own-cost total below, are always visible, as their
            // detail columns are.
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getBankdarlehen(), "€"), typeof(string), 105, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeZinslastBankdarlehen(), "€"), typeof(string), 105, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeSparleistungDarlehensphase(), "€"), typeof(string), 99, string.Empty, vertragsArt != WohnRiesterVertragsart.Ohne_Riester, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeRiesterFoerderungDarlehensphase(), "€"), typeof(string), 116, string.Empty, vertragsArt != WohnRiesterVertragsart.Ohne_Riester, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            columns.add(new GridColumnDescription(FormatJN.EUROWertLong(summen.getSummeEigenerFinanzierungsaufwandDarlehensphase(), "€"), typeof(string), 96, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            // Blank under "Wohnförderkonto". An account balance has no meaningful sum. The width
            // only keeps the row aligned.
            columns.add(new GridColumnDescription(string.Empty, typeof(string), 120, "C2", vertragsArt != WohnRiesterVertragsart.Ohne_Riester, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
                    

            // No data rows are passed, so the totals exist only as captions of this header row.
            fgDarlehensphaseSummen.setData(columns, new ListJN<Object[]>());
        }

        /// <summary>
        /// Only the inflation-adjusted tax gets a total, placed under the 200 px column. The first
        /// three captions are placeholders with the detail widths.
        /// </summary>
        private void fillfgRentenphaseSummen()
        {

            IListJN<GridColumnDescription> columns = new ListJN<GridColumnDescription>();
            // Placeholders of 50, 144 and 94 px match the first three detail columns. The total
            // therefore starts at x = 50 + 144 + 94 = 288 px, under the inflation-adjusted column.
            columns.add(new GridColumnDescription("Summe", typeof(string), 50, string.Empty, true, null, false));
            columns.add(new GridColumnDescription(string.Empty, typeof(string), 144, string.Empty, true, null, false));
            columns.add(new GridColumnDescription(string.Empty, typeof(string), 94, string.Empty, true, null, false));
            // The scenario keeps separate totals for each contract type. The else branch serves
            // Mit_Riester_Mit_Bausparvertrag, because this method is never reached for
            // Ohne_Riester.
            if (vertragsArt == WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme)
            {
                // Withdrawal reads the pension-contract total; the Bausparvertrag total is read in
                // the else branch.
                columns.add(new GridColumnDescription(FormatJN.EUROWertLong(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_RiesterRentenVertrag(), "€"), typeof(string), 200, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));

            }
            else
            {
                columns.add(new GridColumnDescription(FormatJN.EUROWertLong(szenario.getVersorgungsWegWohnRiester().getSummeRiesterSteuerAbgezinst_BausparvertragMitRiester(), "€"), typeof(string), 200, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT, null, false, GridColumnDescription.TextAlignment.RIGHT));
            }

            fgRentenphaseSummen.setData(columns, new ListJN<Object[]>());

        }


        /// <summary>
        /// The designer relabels this button "Schließen" and hides btnAbbrechen, so it closes the
        /// view with DialogResult OK.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// Only the "Tabelle" buttons have handlers. Choosing "Grafik" clears "Tabelle", which
        /// raises this event as well, so one handler covers both directions.
        /// </summary>
        private void rdbTabelleDarlehensphase_CheckedChanged(object sender, EventArgs e)
        {
            // Any toggle rebuilds all phases, not only the one whose button changed.
            fillGUI();
        }

        private void rdbTabelleAnsparphase_CheckedChanged(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void btnDruckenRentenphase_Click(object sender, EventArgs e)
        {
            // The taxation tab's button maps to AUSZAHLUNGSPHASE; the other two buttons pass their
            // own phase.
            DruckeAnalyse(AuswahlDetailAnalysenWRR.AUSZAHLUNGSPHASE);
        }

        private void btnDruckenDarlehenphase_Click(object sender, EventArgs e)
        {
            DruckeAnalyse(AuswahlDetailAnalysenWRR.DARLEHENSPHASE);
        }

        private void btnDruckenAnsparphase_Click(object sender, EventArgs e)
        {
            DruckeAnalyse(AuswahlDetailAnalysenWRR.ANSPARPHASE);
        }




        /// <summary>
        /// Builds the report title and file name for one phase, then opens the preview. The title
        /// follows the same rules as the dialog title: contract type, and whether the saving period
        /// is zero.
        /// </summary>
        private void DruckeAnalyse(AuswahlDetailAnalysenWRR auswahl)
        {
            // Both start empty; each case first sets a plain phase title and file stem, and then
            // the inner switch replaces the title by contract type.
            string dokumentenName = string.Empty;
            string titel = string.Empty;

            switch(auswahl){
                case AuswahlDetailAnalysenWRR.ANSPARPHASE:
                    // The file name is built as surname_first name_phase. The calculation date is
                    // added below, so each client and phase gets a separate name.
                    dokumentenName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Ansparphase";
                    // The plain title is replaced for each of the three contract types, so it is
                    // never the final title for the saving phase.
                    titel = "Ansparphase";
                    switch (vertragsArt)
                    {
                        case WohnRiesterVertragsart.Ohne_Riester :
                            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                            {
                                titel = "Ansparphase Baufinanzierung ohne Riester-Förderung";
                            }
                            else
                            {
                                titel = "Ansparphase Baufinanzierung mit Bausparvertrag (ohne Wohn-Riester)";
                            }

                            break;
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Bausparvertrag :
                            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                            {
                                titel = "Ansparphase Baufinanzierung mit Riester-Förderung";
                            }
                            else
                            {
                                titel = "Ansparphase Baufinanzierung mit Riester-Bausparvertrag";
                            }

                            break;
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme :
                            titel = "Ansparphase Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag";
                            break;
                    }

                    break;
                case AuswahlDetailAnalysenWRR.DARLEHENSPHASE:
                    dokumentenName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Darlehensphase";
                    // As for the saving phase, all three types get their own title, so
                    // "Darlehensphase" alone is never used.
                    titel = "Darlehensphase";
                    switch (vertragsArt)
                    {
                        case WohnRiesterVertragsart.Ohne_Riester:
                            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                            {
                                titel = "Darlehensphase Baufinanzierung ohne Riester-Förderung";
                            }
                            else
                            {
                                titel = "Darlehensphase Baufinanzierung mit Bausparvertrag (ohne Wohn-Riester)";
                            }

                            break;
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Bausparvertrag:
                            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                            {
                                titel = "Darlehensphase Baufinanzierung mit Riester-Förderung";
                            }
                            else
                            {
                                titel = "Darlehensphase Baufinanzierung mit Riester-Bausparvertrag";
                            }

                            break;
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme:
                            titel = "Darlehensphase Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag";
                            break;
                    }

                    break;
                // There is no Ohne_Riester case here. That tab is hidden for that type, so only
                // the plain "Besteuerungsphase" title could apply to it.
                case AuswahlDetailAnalysenWRR.AUSZAHLUNGSPHASE:
                    dokumentenName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Besteuerungsphase";
                    titel = "Besteuerungsphase";
                    switch (vertragsArt)
                    {
                        
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Bausparvertrag:
                            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() == 0)
                            {
                                titel = "Besteuerungsphase Baufinanzierung mit Riester-Förderung";
                            }
                            else
                            {
                                titel = "Besteuerungsphase Baufinanzierung mit Riester-Bausparvertrag";
                            }

                            break;
                        case WohnRiesterVertragsart.Mit_Riester_Mit_Entnahme:
                            titel = "Besteuerungsphase Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag";
                            break;
                    }

                    break;
            }    
            
            // The preview gets the final title and a report generator for the same contract type
            // and phase as the chosen button.
            DokumentenAnsichtDOC frmDoc = new DokumentenAnsichtDOC(titel,new TXTextGenReportDetailanalysenWRR(vertragsArt, auswahl),true,false);
            // Cover-page variant and chart colour come from the user's settings and are applied to
            // the shared print settings before the preview opens.
            PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            // The settings are set on the shared PrintSettings instance before the preview is
            // shown, so the report reads the user's current choices.
            PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // Example: "Name_Vorname_Darlehensphase_" followed by the short calculation date.
            dokumentenName = dokumentenName + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            // The file name includes surname, first name, phase and calculation date.
            frmDoc.DocumentName = dokumentenName;
            // The preview is shown modally with this dialog as owner, so the detail dialog waits
            // until the preview closes.
            frmDoc.ShowDialog(this);
        }


        #region Component Designer generated code

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // The container is disposed only when disposing is true and it exists; base.Dispose
            // runs in every case.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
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
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand4 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand5 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance88 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance89 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand6 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance90 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance91 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance92 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance93 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance94 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance97 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance98 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabAnsparphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnDruckenAnsparphase = new Common_UI.ButtonControls.PrintButton();
            this.pnlAnsparphase = new Infragistics.Win.Misc.UltraPanel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbGrafikAnsparphase = new System.Windows.Forms.RadioButton();
            this.rdbTabelleAnsparphase = new System.Windows.Forms.RadioButton();
            this.pnlBausparsumme = new Infragistics.Win.Misc.UltraPanel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neBausparsumme = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGrafikAnsparphase = new Infragistics.Win.Misc.UltraPanel();
            this.fgAnsparphaseSummen = new Common_UI.Components.Grids.MainGrid();
            this.fgAnsparphase = new Common_UI.Components.Grids.MainGrid();
            this.chartAnsparphase = new Steema.TeeChart.TChart();
            this.pnlTabelleAnsparphase = new Infragistics.Win.Misc.UltraPanel();
            this.utabDarlehensphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnDruckenDarlehensphase = new Common_UI.ButtonControls.PrintButton();
            this.pnlDarlehensphase = new Infragistics.Win.Misc.UltraPanel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbGrafikDarlehensphase = new System.Windows.Forms.RadioButton();
            this.rdbTabelleDarlehensphase = new System.Windows.Forms.RadioButton();
            this.pnlBankdarlehen = new Infragistics.Win.Misc.UltraPanel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neBankdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.pnlGrafikDarlehensphase = new Infragistics.Win.Misc.UltraPanel();
            this.fgDarlehensphaseSummen = new Common_UI.Components.Grids.MainGrid();
            this.fgDarlehensphase = new Common_UI.Components.Grids.MainGrid();
            this.chartDarlehensphase = new Steema.TeeChart.TChart();
            this.pnlBauspardarlehen = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neBauspardarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.pnlTabelleDarlehensphase = new Infragistics.Win.Misc.UltraPanel();
            this.utabRentenphase = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnDruckenRentenphase = new Common_UI.ButtonControls.PrintButton();
            this.pnlRentenphase = new Infragistics.Win.Misc.UltraPanel();
            this.fgRentenphaseSummen = new Common_UI.Components.Grids.MainGrid();
            this.fgRentenphase = new Common_UI.Components.Grids.MainGrid();
            this.pnlInflation = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neInflation = new Common_UI.Components.Input.PercentageInput();
            this.utabCtrlDetailAnalysen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.pnlHeader.SuspendLayout();
            this.utabAnsparphase.SuspendLayout();
            this.pnlAnsparphase.SuspendLayout();
            this.pnlBausparsumme.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBausparsumme)).BeginInit();
            this.pnlGrafikAnsparphase.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgAnsparphaseSummen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgAnsparphase)).BeginInit();
            this.utabDarlehensphase.SuspendLayout();
            this.pnlDarlehensphase.SuspendLayout();
            this.pnlBankdarlehen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBankdarlehen)).BeginInit();
            this.pnlGrafikDarlehensphase.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgDarlehensphaseSummen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgDarlehensphase)).BeginInit();
            this.pnlBauspardarlehen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBauspardarlehen)).BeginInit();
            this.utabRentenphase.SuspendLayout();
            this.pnlRentenphase.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgRentenphaseSummen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgRentenphase)).BeginInit();
            this.pnlInflation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlDetailAnalysen)).BeginInit();
            this.utabCtrlDetailAnalysen.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(1017, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(85, 15);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(524, 562);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(460, 562);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // utabAnsparphase
            // 
            this.utabAnsparphase.Controls.Add(this.btnDruckenAnsparphase);
            this.utabAnsparphase.Controls.Add(this.pnlAnsparphase);
            this.utabAnsparphase.Controls.Add(this.pnlBausparsumme);
            this.utabAnsparphase.Controls.Add(this.pnlGrafikAnsparphase);
            this.utabAnsparphase.Controls.Add(this.pnlTabelleAnsparphase);
            this.utabAnsparphase.Location = new System.Drawing.Point(2, 24);
            this.utabAnsparphase.Name = "utabAnsparphase";
            this.utabAnsparphase.Size = new System.Drawing.Size(989, 481);
            // 
            // btnDruckenAnsparphase
            // 
            this.btnDruckenAnsparphase.BackColor = System.Drawing.Color.White;
            this.btnDruckenAnsparphase.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnDruckenAnsparphase.ForeColor = System.Drawing.Color.Violet;
            this.btnDruckenAnsparphase.Location = new System.Drawing.Point(878, 447);
            this.btnDruckenAnsparphase.Name = "btnDruckenAnsparphase";
            this.btnDruckenAnsparphase.Size = new System.Drawing.Size(101, 25);
            this.btnDruckenAnsparphase.TabIndex = 37;
            this.btnDruckenAnsparphase.TabStop = false;
            this.btnDruckenAnsparphase.Tag = "printButtonBig";
            this.btnDruckenAnsparphase.Text = "Drucken";
            this.btnDruckenAnsparphase.Click += new System.EventHandler(this.btnDruckenAnsparphase_Click);
            // 
            // pnlAnsparphase
            // 
            this.pnlAnsparphase.BackColor = System.Drawing.Color.Transparent;
            // 
            // pnlAnsparphase.ClientArea
            // 
            this.pnlAnsparphase.ClientArea.Controls.Add(this.label1);
            this.pnlAnsparphase.ClientArea.Controls.Add(this.rdbGrafikAnsparphase);
            this.pnlAnsparphase.ClientArea.Controls.Add(this.rdbTabelleAnsparphase);
            this.pnlAnsparphase.Location = new System.Drawing.Point(6, 6);
            this.pnlAnsparphase.Name = "pnlAnsparphase";
            this.pnlAnsparphase.Size = new System.Drawing.Size(272, 25);
            this.pnlAnsparphase.TabIndex = 2;
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label1.Location = new System.Drawing.Point(1, 3);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(106, 19);
            this.label1.TabIndex = 0;
            this.label1.Tag = "transparent";
            this.label1.Text = "Anzeige der Werte";
            // 
            // rdbGrafikAnsparphase
            // 
            this.rdbGrafikAnsparphase.BackColor = System.Drawing.Color.Transparent;
            this.rdbGrafikAnsparphase.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.rdbGrafikAnsparphase.Location = new System.Drawing.Point(196, 3);
            this.rdbGrafikAnsparphase.Name = "rdbGrafikAnsparphase";
            this.rdbGrafikAnsparphase.Size = new System.Drawing.Size(71, 19);
            this.rdbGrafikAnsparphase.TabIndex = 2;
            this.rdbGrafikAnsparphase.Tag = "transparent";
            this.rdbGrafikAnsparphase.Text = "Grafik";
            // 
            // rdbTabelleAnsparphase
            // 
            this.rdbTabelleAnsparphase.BackColor = System.Drawing.Color.Transparent;
            this.rdbTabelleAnsparphase.Checked = true;
            this.rdbTabelleAnsparphase.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.rdbTabelleAnsparphase.Location = new System.Drawing.Point(109, 3);
            this.rdbTabelleAnsparphase.Name = "rdbTabelleAnsparphase";
            this.rdbTabelleAnsparphase.Size = new System.Drawing.Size(82, 19);
            this.rdbTabelleAnsparphase.TabIndex = 1;
            this.rdbTabelleAnsparphase.TabStop = true;
            this.rdbTabelleAnsparphase.Tag = "transparent";
            this.rdbTabelleAnsparphase.Text = "Tabelle";
            this.rdbTabelleAnsparphase.CheckedChanged += new System.EventHandler(this.rdbTabelleAnsparphase_CheckedChanged);
            // 
            // pnlBausparsumme.ClientArea
            // 
            this.pnlBausparsumme.ClientArea.Controls.Add(this.label6);
            this.pnlBausparsumme.ClientArea.Controls.Add(this.neBausparsumme);
            this.pnlBausparsumme.Location = new System.Drawing.Point(480, 6);
            this.pnlBausparsumme.Name = "pnlBausparsumme";
            this.pnlBausparsumme.Size = new System.Drawing.Size(269, 22);
            this.pnlBausparsumme.TabIndex = 36;
            // 
            // label6
            // 
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label6.Location = new System.Drawing.Point(3, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(106, 22);
            this.label6.TabIndex = 33;
            this.label6.Tag = "transparent";
            this.label6.Text = "Bausparsumme";
            // 
            // neBausparsumme
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBausparsumme.Appearance = appearance1;
            this.neBausparsumme.AutoSize = false;
            this.neBausparsumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBausparsumme.Location = new System.Drawing.Point(125, 0);
            this.neBausparsumme.Name = "neBausparsumme";
            this.neBausparsumme.PromptChar = ' ';
            this.neBausparsumme.ReadOnly = true;
            this.neBausparsumme.Size = new System.Drawing.Size(120, 22);
            this.neBausparsumme.TabIndex = 31;
            this.neBausparsumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBausparsumme.TabStop = false;
            // 
            // pnlGrafikAnsparphase.ClientArea
            // 
            this.pnlGrafikAnsparphase.ClientArea.Controls.Add(this.chartAnsparphase);
            this.pnlGrafikAnsparphase.Location = new System.Drawing.Point(6, 37);
            this.pnlGrafikAnsparphase.Name = "pnlGrafikAnsparphase";
            this.pnlGrafikAnsparphase.Size = new System.Drawing.Size(969, 395);
            this.pnlGrafikAnsparphase.TabIndex = 9;
            // 
            // fgAnsparphaseSummen
            // 
            appearance2.BackColor = System.Drawing.SystemColors.Window;
            appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgAnsparphaseSummen.DisplayLayout.Appearance = appearance2;
            ultraGridBand1.Expandable = false;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance3;
            appearance4.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance4;
            this.fgAnsparphaseSummen.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.fgAnsparphaseSummen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAnsparphaseSummen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphaseSummen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance5.BackColor = System.Drawing.Color.White;
            this.fgAnsparphaseSummen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance6.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphaseSummen.DisplayLayout.GroupByBox.Appearance = appearance6;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAnsparphaseSummen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance7;
            this.fgAnsparphaseSummen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAnsparphaseSummen.DisplayLayout.GroupByBox.Hidden = true;
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance8.BackColor2 = System.Drawing.SystemColors.Control;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance8.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAnsparphaseSummen.DisplayLayout.GroupByBox.PromptAppearance = appearance8;
            this.fgAnsparphaseSummen.DisplayLayout.MaxColScrollRegions = 1;
            this.fgAnsparphaseSummen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAnsparphaseSummen.DisplayLayout.Override.ActiveCellAppearance = appearance9;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAnsparphaseSummen.DisplayLayout.Override.ActiveRowAppearance = appearance10;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgAnsparphaseSummen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgAnsparphaseSummen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgAnsparphaseSummen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphaseSummen.DisplayLayout.Override.CardAreaAppearance = appearance11;
            appearance12.BorderColor = System.Drawing.Color.Silver;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgAnsparphaseSummen.DisplayLayout.Override.CellAppearance = appearance12;
            this.fgAnsparphaseSummen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgAnsparphaseSummen.DisplayLayout.Override.CellPadding = 0;
            appearance13.BackColor = System.Drawing.Color.White;
            this.fgAnsparphaseSummen.DisplayLayout.Override.FixedHeaderAppearance = appearance13;
            appearance14.BackColor = System.Drawing.Color.White;
            this.fgAnsparphaseSummen.DisplayLayout.Override.FixedRowAppearance = appearance14;
            this.fgAnsparphaseSummen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance15.BackColor = System.Drawing.SystemColors.Control;
            appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance15.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphaseSummen.DisplayLayout.Override.GroupByRowAppearance = appearance15;
            appearance16.TextHAlignAsString = "Left";
            this.fgAnsparphaseSummen.DisplayLayout.Override.HeaderAppearance = appearance16;
            this.fgAnsparphaseSummen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgAnsparphaseSummen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgAnsparphaseSummen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance17.BackColor = System.Drawing.SystemColors.Window;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            this.fgAnsparphaseSummen.DisplayLayout.Override.RowAppearance = appearance17;
            this.fgAnsparphaseSummen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphaseSummen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgAnsparphaseSummen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAnsparphaseSummen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAnsparphaseSummen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance18.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgAnsparphaseSummen.DisplayLayout.Override.TemplateAddRowAppearance = appearance18;
            this.fgAnsparphaseSummen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgAnsparphaseSummen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgAnsparphaseSummen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgAnsparphaseSummen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgAnsparphaseSummen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgAnsparphaseSummen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgAnsparphaseSummen.Location = new System.Drawing.Point(3, 358);
            this.fgAnsparphaseSummen.Name = "fgAnsparphaseSummen";
            this.fgAnsparphaseSummen.ShowContextMenuExportToExcel = false;
            this.fgAnsparphaseSummen.ShowContextMenuExportToPdf = false;
            this.fgAnsparphaseSummen.Size = new System.Drawing.Size(740, 20);
            this.fgAnsparphaseSummen.TabIndex = 8;
            this.fgAnsparphaseSummen.Text = "mainGrid1";
            this.fgAnsparphaseSummen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgAnsparphaseSummen.UseOwnExport = false;
            // 
            // fgAnsparphase
            // 
            appearance19.BackColor = System.Drawing.SystemColors.Window;
            appearance19.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgAnsparphase.DisplayLayout.Appearance = appearance19;
            ultraGridBand2.Expandable = false;
            appearance20.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Header.Appearance = appearance20;
            appearance21.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Override.FixedRowAppearance = appearance21;
            this.fgAnsparphase.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.fgAnsparphase.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAnsparphase.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphase.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance22.BackColor = System.Drawing.Color.White;
            this.fgAnsparphase.DisplayLayout.EmptyRowSettings.CellAppearance = appearance22;
            appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance23.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphase.DisplayLayout.GroupByBox.Appearance = appearance23;
            appearance24.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAnsparphase.DisplayLayout.GroupByBox.BandLabelAppearance = appearance24;
            this.fgAnsparphase.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAnsparphase.DisplayLayout.GroupByBox.Hidden = true;
            appearance25.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance25.BackColor2 = System.Drawing.SystemColors.Control;
            appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance25.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAnsparphase.DisplayLayout.GroupByBox.PromptAppearance = appearance25;
            this.fgAnsparphase.DisplayLayout.MaxColScrollRegions = 1;
            this.fgAnsparphase.DisplayLayout.MaxRowScrollRegions = 1;
            appearance26.BackColor = System.Drawing.SystemColors.Window;
            appearance26.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAnsparphase.DisplayLayout.Override.ActiveCellAppearance = appearance26;
            appearance27.BackColor = System.Drawing.SystemColors.Window;
            appearance27.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAnsparphase.DisplayLayout.Override.ActiveRowAppearance = appearance27;
            this.fgAnsparphase.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgAnsparphase.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgAnsparphase.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgAnsparphase.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgAnsparphase.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphase.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphase.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphase.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgAnsparphase.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgAnsparphase.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgAnsparphase.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance28.BackColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphase.DisplayLayout.Override.CardAreaAppearance = appearance28;
            appearance29.BorderColor = System.Drawing.Color.Silver;
            appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgAnsparphase.DisplayLayout.Override.CellAppearance = appearance29;
            this.fgAnsparphase.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgAnsparphase.DisplayLayout.Override.CellPadding = 0;
            appearance30.BackColor = System.Drawing.Color.White;
            this.fgAnsparphase.DisplayLayout.Override.FixedHeaderAppearance = appearance30;
            appearance31.BackColor = System.Drawing.Color.White;
            this.fgAnsparphase.DisplayLayout.Override.FixedRowAppearance = appearance31;
            this.fgAnsparphase.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance32.BackColor = System.Drawing.SystemColors.Control;
            appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance32.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance32.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAnsparphase.DisplayLayout.Override.GroupByRowAppearance = appearance32;
            appearance33.TextHAlignAsString = "Left";
            this.fgAnsparphase.DisplayLayout.Override.HeaderAppearance = appearance33;
            this.fgAnsparphase.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgAnsparphase.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgAnsparphase.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance34.BackColor = System.Drawing.SystemColors.Window;
            appearance34.BorderColor = System.Drawing.Color.Silver;
            this.fgAnsparphase.DisplayLayout.Override.RowAppearance = appearance34;
            this.fgAnsparphase.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgAnsparphase.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgAnsparphase.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAnsparphase.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAnsparphase.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance35.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgAnsparphase.DisplayLayout.Override.TemplateAddRowAppearance = appearance35;
            this.fgAnsparphase.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgAnsparphase.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgAnsparphase.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgAnsparphase.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgAnsparphase.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgAnsparphase.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgAnsparphase.Location = new System.Drawing.Point(3, 13);
            this.fgAnsparphase.Name = "fgAnsparphase";
            this.fgAnsparphase.ShowContextMenuExportToExcel = false;
            this.fgAnsparphase.ShowContextMenuExportToPdf = false;
            this.fgAnsparphase.Size = new System.Drawing.Size(740, 345);
            this.fgAnsparphase.TabIndex = 7;
            this.fgAnsparphase.Text = "mainGrid1";
            this.fgAnsparphase.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgAnsparphase.UseOwnExport = false;
            // 
            // chartAnsparphase
            // 
            this.chartAnsparphase.BackColor = System.Drawing.Color.Transparent;
            this.chartAnsparphase.Cursor = System.Windows.Forms.Cursors.Default;
            this.chartAnsparphase.Footer.Visible = false;
            this.chartAnsparphase.Header.Lines = new string[] {
        "TeeChart"};
            this.chartAnsparphase.Header.Visible = false;
            this.chartAnsparphase.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            this.chartAnsparphase.Legend.Shadow.Visible = true;
            this.chartAnsparphase.Legend.Title.Font.Bold = true;
            this.chartAnsparphase.Legend.Title.Pen.Visible = false;
            this.chartAnsparphase.Location = new System.Drawing.Point(3, 3);
            this.chartAnsparphase.Name = "chartAnsparphase";
            this.chartAnsparphase.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None;
            this.chartAnsparphase.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.chartAnsparphase.Panel.Brush.Visible = false;
            this.chartAnsparphase.Panning.Allow = Steema.TeeChart.ScrollModes.None;
            this.chartAnsparphase.Size = new System.Drawing.Size(963, 389);
            this.chartAnsparphase.SubFooter.Visible = false;
            this.chartAnsparphase.SubHeader.Visible = false;
            this.chartAnsparphase.TabIndex = 6;
            this.chartAnsparphase.TabStop = false;
            this.chartAnsparphase.Tag = "transparent";
            this.chartAnsparphase.Aspect.ElevationFloat = 345;
            this.chartAnsparphase.Aspect.RotationFloat = 345;
            this.chartAnsparphase.Aspect.View3D = false;
            this.chartAnsparphase.Axes.Bottom.Automatic = true;
            this.chartAnsparphase.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.Bottom.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.Bottom.Increment = 1;
            this.chartAnsparphase.Axes.Bottom.Labels.ValueFormat = "###0";
            this.chartAnsparphase.Axes.Depth.Automatic = true;
            this.chartAnsparphase.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.Depth.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.DepthTop.Automatic = true;
            this.chartAnsparphase.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.DepthTop.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.Left.Automatic = true;
            this.chartAnsparphase.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.Left.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.Left.Labels.Align = Steema.TeeChart.AxisLabelAlign.Opposite;
            this.chartAnsparphase.Axes.Left.Labels.ValueFormat = "###0 €";
            this.chartAnsparphase.Axes.Right.Automatic = true;
            this.chartAnsparphase.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.Right.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.Right.Visible = false;
            this.chartAnsparphase.Axes.Top.Automatic = true;
            this.chartAnsparphase.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartAnsparphase.Axes.Top.Grid.ZPosition = 0;
            this.chartAnsparphase.Axes.Top.Visible = false;
            this.chartAnsparphase.Walls.Back.AutoHide = false;
            this.chartAnsparphase.Walls.Bottom.AutoHide = false;
            this.chartAnsparphase.Walls.Left.AutoHide = false;
            this.chartAnsparphase.Walls.Right.AutoHide = false;
            this.chartAnsparphase.Zoom.Allow = false;
            // 
            // pnlTabelleAnsparphase.ClientArea
            // 
            this.pnlTabelleAnsparphase.ClientArea.Controls.Add(this.fgAnsparphase);
            this.pnlTabelleAnsparphase.ClientArea.Controls.Add(this.fgAnsparphaseSummen);
            this.pnlTabelleAnsparphase.Location = new System.Drawing.Point(6, 37);
            this.pnlTabelleAnsparphase.Name = "pnlTabelleAnsparphase";
            this.pnlTabelleAnsparphase.Size = new System.Drawing.Size(969, 395);
            this.pnlTabelleAnsparphase.TabIndex = 8;
            // 
            // utabDarlehensphase
            // 
            this.utabDarlehensphase.Controls.Add(this.btnDruckenDarlehensphase);
            this.utabDarlehensphase.Controls.Add(this.pnlDarlehensphase);
            this.utabDarlehensphase.Controls.Add(this.pnlBankdarlehen);
            this.utabDarlehensphase.Controls.Add(this.pnlGrafikDarlehensphase);
            this.utabDarlehensphase.Controls.Add(this.pnlBauspardarlehen);
            this.utabDarlehensphase.Controls.Add(this.pnlTabelleDarlehensphase);
            this.utabDarlehensphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabDarlehensphase.Name = "utabDarlehensphase";
            this.utabDarlehensphase.Size = new System.Drawing.Size(989, 481);
            // 
            // btnDruckenDarlehensphase
            // 
            this.btnDruckenDarlehensphase.BackColor = System.Drawing.Color.White;
            this.btnDruckenDarlehensphase.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnDruckenDarlehensphase.ForeColor = System.Drawing.Color.Violet;
            this.btnDruckenDarlehensphase.Location = new System.Drawing.Point(878, 447);
            this.btnDruckenDarlehensphase.Name = "btnDruckenDarlehensphase";
            this.btnDruckenDarlehensphase.Size = new System.Drawing.Size(101, 25);
            this.btnDruckenDarlehensphase.TabIndex = 37;
            this.btnDruckenDarlehensphase.TabStop = false;
            this.btnDruckenDarlehensphase.Tag = "printButtonBig";
            this.btnDruckenDarlehensphase.Text = "Drucken";
            this.btnDruckenDarlehensphase.Click += new System.EventHandler(this.btnDruckenDarlehenphase_Click);
            // 
            // pnlDarlehensphase
            // 
            this.pnlDarlehensphase.BackColor = System.Drawing.Color.Transparent;
            // 
            // pnlDarlehensphase.ClientArea
            // 
            this.pnlDarlehensphase.ClientArea.Controls.Add(this.label2);
            this.pnlDarlehensphase.ClientArea.Controls.Add(this.rdbGrafikDarlehensphase);
            this.pnlDarlehensphase.ClientArea.Controls.Add(this.rdbTabelleDarlehensphase);
            this.pnlDarlehensphase.Location = new System.Drawing.Point(6, 6);
            this.pnlDarlehensphase.Name = "pnlDarlehensphase";
            this.pnlDarlehensphase.Size = new System.Drawing.Size(272, 22);
            this.pnlDarlehensphase.TabIndex = 8;
            // 
            // label2
            // 
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label2.Location = new System.Drawing.Point(1, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(106, 22);
            this.label2.TabIndex = 0;
            this.label2.Tag = "transparent";
            this.label2.Text = "Anzeige der Werte";
            // 
            // rdbGrafikDarlehensphase
            // 
            this.rdbGrafikDarlehensphase.BackColor = System.Drawing.Color.Transparent;
            this.rdbGrafikDarlehensphase.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.rdbGrafikDarlehensphase.Location = new System.Drawing.Point(196, 0);
            this.rdbGrafikDarlehensphase.Name = "rdbGrafikDarlehensphase";
            this.rdbGrafikDarlehensphase.Size = new System.Drawing.Size(73, 22);
            this.rdbGrafikDarlehensphase.TabIndex = 2;
            this.rdbGrafikDarlehensphase.Tag = "transparent";
            this.rdbGrafikDarlehensphase.Text = "Grafik";
            // 
            // rdbTabelleDarlehensphase
            // 
            this.rdbTabelleDarlehensphase.BackColor = System.Drawing.Color.Transparent;
            this.rdbTabelleDarlehensphase.Checked = true;
            this.rdbTabelleDarlehensphase.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.rdbTabelleDarlehensphase.Location = new System.Drawing.Point(109, 0);
            this.rdbTabelleDarlehensphase.Name = "rdbTabelleDarlehensphase";
            this.rdbTabelleDarlehensphase.Size = new System.Drawing.Size(81, 22);
            this.rdbTabelleDarlehensphase.TabIndex = 1;
            this.rdbTabelleDarlehensphase.TabStop = true;
            this.rdbTabelleDarlehensphase.Tag = "transparent";
            this.rdbTabelleDarlehensphase.Text = "Tabelle";
            this.rdbTabelleDarlehensphase.CheckedChanged += new System.EventHandler(this.rdbTabelleDarlehensphase_CheckedChanged);
            // 
            // pnlBankdarlehen.ClientArea
            // 
            this.pnlBankdarlehen.ClientArea.Controls.Add(this.label4);
            this.pnlBankdarlehen.ClientArea.Controls.Add(this.neBankdarlehen);
            this.pnlBankdarlehen.Location = new System.Drawing.Point(680, 6);
            this.pnlBankdarlehen.Name = "pnlBankdarlehen";
            this.pnlBankdarlehen.Size = new System.Drawing.Size(269, 22);
            this.pnlBankdarlehen.TabIndex = 35;
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(106, 22);
            this.label4.TabIndex = 33;
            this.label4.Tag = "transparent";
            this.label4.Text = "Bankdarlehen";
            // 
            // neBankdarlehen
            // 
            appearance36.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBankdarlehen.Appearance = appearance36;
            this.neBankdarlehen.AutoSize = false;
            this.neBankdarlehen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBankdarlehen.Location = new System.Drawing.Point(125, 0);
            this.neBankdarlehen.Name = "neBankdarlehen";
            this.neBankdarlehen.PromptChar = ' ';
            this.neBankdarlehen.ReadOnly = true;
            this.neBankdarlehen.Size = new System.Drawing.Size(120, 22);
            this.neBankdarlehen.TabIndex = 31;
            this.neBankdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBankdarlehen.TabStop = false;
            // 
            // pnlGrafikDarlehensphase.ClientArea
            // 
            this.pnlGrafikDarlehensphase.ClientArea.Controls.Add(this.chartDarlehensphase);
            this.pnlGrafikDarlehensphase.Location = new System.Drawing.Point(6, 37);
            this.pnlGrafikDarlehensphase.Name = "pnlGrafikDarlehensphase";
            this.pnlGrafikDarlehensphase.Size = new System.Drawing.Size(969, 395);
            this.pnlGrafikDarlehensphase.TabIndex = 12;
            // 
            // fgDarlehensphaseSummen
            // 
            this.fgDarlehensphaseSummen.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance37.BackColor = System.Drawing.SystemColors.Window;
            appearance37.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgDarlehensphaseSummen.DisplayLayout.Appearance = appearance37;
            ultraGridBand3.Expandable = false;
            appearance38.BackColor = System.Drawing.Color.White;
            ultraGridBand3.Header.Appearance = appearance38;
            appearance39.BackColor = System.Drawing.Color.White;
            ultraGridBand3.Override.FixedRowAppearance = appearance39;
            this.fgDarlehensphaseSummen.DisplayLayout.BandsSerializer.Add(ultraGridBand3);
            this.fgDarlehensphaseSummen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgDarlehensphaseSummen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphaseSummen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance40.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphaseSummen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance40;
            appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance41.BorderColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphaseSummen.DisplayLayout.GroupByBox.Appearance = appearance41;
            appearance42.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgDarlehensphaseSummen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance42;
            this.fgDarlehensphaseSummen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgDarlehensphaseSummen.DisplayLayout.GroupByBox.Hidden = true;
            appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance43.BackColor2 = System.Drawing.SystemColors.Control;
            appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance43.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgDarlehensphaseSummen.DisplayLayout.GroupByBox.PromptAppearance = appearance43;
            this.fgDarlehensphaseSummen.DisplayLayout.MaxColScrollRegions = 1;
            this.fgDarlehensphaseSummen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance44.BackColor = System.Drawing.SystemColors.Window;
            appearance44.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.ActiveCellAppearance = appearance44;
            appearance45.BackColor = System.Drawing.SystemColors.Window;
            appearance45.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.ActiveRowAppearance = appearance45;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance46.BackColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.CardAreaAppearance = appearance46;
            appearance47.BorderColor = System.Drawing.Color.Silver;
            appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.CellAppearance = appearance47;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.CellPadding = 0;
            appearance48.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.FixedHeaderAppearance = appearance48;
            appearance49.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.FixedRowAppearance = appearance49;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance50.BackColor = System.Drawing.SystemColors.Control;
            appearance50.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance50.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance50.BorderColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.GroupByRowAppearance = appearance50;
            appearance51.TextHAlignAsString = "Left";
            this.fgDarlehensphaseSummen.DisplayLayout.Override.HeaderAppearance = appearance51;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance52.BackColor = System.Drawing.SystemColors.Window;
            appearance52.BorderColor = System.Drawing.Color.Silver;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.RowAppearance = appearance52;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance53.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.TemplateAddRowAppearance = appearance53;
            this.fgDarlehensphaseSummen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgDarlehensphaseSummen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgDarlehensphaseSummen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgDarlehensphaseSummen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgDarlehensphaseSummen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgDarlehensphaseSummen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgDarlehensphaseSummen.Location = new System.Drawing.Point(3, 358);
            this.fgDarlehensphaseSummen.Name = "fgDarlehensphaseSummen";
            this.fgDarlehensphaseSummen.ShowContextMenuExportToExcel = false;
            this.fgDarlehensphaseSummen.ShowContextMenuExportToPdf = false;
            this.fgDarlehensphaseSummen.Size = new System.Drawing.Size(960, 20);
            this.fgDarlehensphaseSummen.TabIndex = 2;
            this.fgDarlehensphaseSummen.Text = "mainGrid1";
            this.fgDarlehensphaseSummen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgDarlehensphaseSummen.UseOwnExport = false;
            // 
            // fgDarlehensphase
            // 
            this.fgDarlehensphase.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance54.BackColor = System.Drawing.SystemColors.Window;
            appearance54.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgDarlehensphase.DisplayLayout.Appearance = appearance54;
            ultraGridBand4.Expandable = false;
            appearance55.BackColor = System.Drawing.Color.White;
            ultraGridBand4.Header.Appearance = appearance55;
            appearance56.BackColor = System.Drawing.Color.White;
            ultraGridBand4.Override.FixedRowAppearance = appearance56;
            this.fgDarlehensphase.DisplayLayout.BandsSerializer.Add(ultraGridBand4);
            this.fgDarlehensphase.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgDarlehensphase.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphase.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance57.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphase.DisplayLayout.EmptyRowSettings.CellAppearance = appearance57;
            appearance58.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance58.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance58.BorderColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphase.DisplayLayout.GroupByBox.Appearance = appearance58;
            appearance59.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgDarlehensphase.DisplayLayout.GroupByBox.BandLabelAppearance = appearance59;
            this.fgDarlehensphase.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgDarlehensphase.DisplayLayout.GroupByBox.Hidden = true;
            appearance60.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance60.BackColor2 = System.Drawing.SystemColors.Control;
            appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance60.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgDarlehensphase.DisplayLayout.GroupByBox.PromptAppearance = appearance60;
            this.fgDarlehensphase.DisplayLayout.MaxColScrollRegions = 1;
            this.fgDarlehensphase.DisplayLayout.MaxRowScrollRegions = 1;
            appearance61.BackColor = System.Drawing.SystemColors.Window;
            appearance61.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgDarlehensphase.DisplayLayout.Override.ActiveCellAppearance = appearance61;
            appearance62.BackColor = System.Drawing.SystemColors.Window;
            appearance62.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgDarlehensphase.DisplayLayout.Override.ActiveRowAppearance = appearance62;
            this.fgDarlehensphase.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgDarlehensphase.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgDarlehensphase.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgDarlehensphase.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgDarlehensphase.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphase.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphase.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphase.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgDarlehensphase.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgDarlehensphase.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgDarlehensphase.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance63.BackColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphase.DisplayLayout.Override.CardAreaAppearance = appearance63;
            appearance64.BorderColor = System.Drawing.Color.Silver;
            appearance64.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgDarlehensphase.DisplayLayout.Override.CellAppearance = appearance64;
            this.fgDarlehensphase.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgDarlehensphase.DisplayLayout.Override.CellPadding = 0;
            appearance65.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphase.DisplayLayout.Override.FixedHeaderAppearance = appearance65;
            appearance66.BackColor = System.Drawing.Color.White;
            this.fgDarlehensphase.DisplayLayout.Override.FixedRowAppearance = appearance66;
            this.fgDarlehensphase.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance67.BackColor = System.Drawing.SystemColors.Control;
            appearance67.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance67.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance67.BorderColor = System.Drawing.SystemColors.Window;
            this.fgDarlehensphase.DisplayLayout.Override.GroupByRowAppearance = appearance67;
            appearance68.TextHAlignAsString = "Left";
            this.fgDarlehensphase.DisplayLayout.Override.HeaderAppearance = appearance68;
            this.fgDarlehensphase.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgDarlehensphase.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgDarlehensphase.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance69.BackColor = System.Drawing.SystemColors.Window;
            appearance69.BorderColor = System.Drawing.Color.Silver;
            this.fgDarlehensphase.DisplayLayout.Override.RowAppearance = appearance69;
            this.fgDarlehensphase.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgDarlehensphase.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgDarlehensphase.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgDarlehensphase.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgDarlehensphase.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance70.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgDarlehensphase.DisplayLayout.Override.TemplateAddRowAppearance = appearance70;
            this.fgDarlehensphase.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgDarlehensphase.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgDarlehensphase.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgDarlehensphase.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgDarlehensphase.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgDarlehensphase.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgDarlehensphase.Location = new System.Drawing.Point(3, 13);
            this.fgDarlehensphase.Name = "fgDarlehensphase";
            this.fgDarlehensphase.ShowContextMenuExportToExcel = false;
            this.fgDarlehensphase.ShowContextMenuExportToPdf = false;
            this.fgDarlehensphase.Size = new System.Drawing.Size(960, 345);
            this.fgDarlehensphase.TabIndex = 1;
            this.fgDarlehensphase.Text = "mainGrid1";
            this.fgDarlehensphase.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgDarlehensphase.UseOwnExport = false;
            // 
            // chartDarlehensphase
            // 
            this.chartDarlehensphase.Aspect.ElevationFloat = 345;
            this.chartDarlehensphase.Aspect.RotationFloat = 345;
            this.chartDarlehensphase.Axes.Bottom.Automatic = true;
            this.chartDarlehensphase.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.Bottom.Grid.ZPosition = 0;
            this.chartDarlehensphase.Axes.Depth.Automatic = true;
            this.chartDarlehensphase.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.Depth.Grid.ZPosition = 0;
            this.chartDarlehensphase.Axes.DepthTop.Automatic = true;
            this.chartDarlehensphase.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.DepthTop.Grid.ZPosition = 0;
            this.chartDarlehensphase.Axes.Left.Automatic = true;
            this.chartDarlehensphase.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.Left.Grid.ZPosition = 0;
            this.chartDarlehensphase.Axes.Right.Automatic = true;
            this.chartDarlehensphase.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.Right.Grid.ZPosition = 0;
            this.chartDarlehensphase.Axes.Top.Automatic = true;
            this.chartDarlehensphase.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartDarlehensphase.Axes.Top.Grid.ZPosition = 0;
            this.chartDarlehensphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.chartDarlehensphase.Header.Lines = new string[] {
        "TeeChart"};
            this.chartDarlehensphase.Legend.Shadow.Visible = true;
            this.chartDarlehensphase.Legend.Title.Font.Bold = true;
            this.chartDarlehensphase.Legend.Title.Pen.Visible = false;
            this.chartDarlehensphase.Location = new System.Drawing.Point(3, 3);
            this.chartDarlehensphase.Name = "chartDarlehensphase";
            this.chartDarlehensphase.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(218)))), ((int)(((byte)(214)))), ((int)(((byte)(206)))));
            this.chartDarlehensphase.Size = new System.Drawing.Size(963, 389);
            this.chartDarlehensphase.TabIndex = 0;
            this.chartDarlehensphase.Walls.Back.AutoHide = false;
            this.chartDarlehensphase.Walls.Bottom.AutoHide = false;
            this.chartDarlehensphase.Walls.Left.AutoHide = false;
            this.chartDarlehensphase.Walls.Right.AutoHide = false;
            // 
            // pnlBauspardarlehen.ClientArea
            // 
            this.pnlBauspardarlehen.ClientArea.Controls.Add(this.label3);
            this.pnlBauspardarlehen.ClientArea.Controls.Add(this.neBauspardarlehen);
            this.pnlBauspardarlehen.Location = new System.Drawing.Point(367, 6);
            this.pnlBauspardarlehen.Name = "pnlBauspardarlehen";
            this.pnlBauspardarlehen.Size = new System.Drawing.Size(285, 22);
            this.pnlBauspardarlehen.TabIndex = 34;
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(106, 22);
            this.label3.TabIndex = 32;
            this.label3.Tag = "transparent";
            this.label3.Text = "Bauspardarlehen";
            // 
            // neBauspardarlehen
            // 
            appearance71.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance71.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance71.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neBauspardarlehen.Appearance = appearance71;
            this.neBauspardarlehen.AutoSize = false;
            this.neBauspardarlehen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBauspardarlehen.Location = new System.Drawing.Point(138, 0);
            this.neBauspardarlehen.Name = "neBauspardarlehen";
            this.neBauspardarlehen.PromptChar = ' ';
            this.neBauspardarlehen.ReadOnly = true;
            this.neBauspardarlehen.Size = new System.Drawing.Size(120, 22);
            this.neBauspardarlehen.TabIndex = 30;
            this.neBauspardarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBauspardarlehen.TabStop = false;
            // 
            // pnlTabelleDarlehensphase.ClientArea
            // 
            this.pnlTabelleDarlehensphase.ClientArea.Controls.Add(this.fgDarlehensphase);
            this.pnlTabelleDarlehensphase.ClientArea.Controls.Add(this.fgDarlehensphaseSummen);
            this.pnlTabelleDarlehensphase.Location = new System.Drawing.Point(6, 37);
            this.pnlTabelleDarlehensphase.Name = "pnlTabelleDarlehensphase";
            this.pnlTabelleDarlehensphase.Size = new System.Drawing.Size(969, 395);
            this.pnlTabelleDarlehensphase.TabIndex = 11;
            // 
            // utabRentenphase
            // 
            this.utabRentenphase.Controls.Add(this.btnDruckenRentenphase);
            this.utabRentenphase.Controls.Add(this.pnlRentenphase);
            this.utabRentenphase.Controls.Add(this.pnlInflation);
            this.utabRentenphase.Location = new System.Drawing.Point(-10000, -10000);
            this.utabRentenphase.Name = "utabRentenphase";
            this.utabRentenphase.Size = new System.Drawing.Size(989, 481);
            // 
            // btnDruckenRentenphase
            // 
            this.btnDruckenRentenphase.BackColor = System.Drawing.Color.White;
            this.btnDruckenRentenphase.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnDruckenRentenphase.ForeColor = System.Drawing.Color.Violet;
            this.btnDruckenRentenphase.Location = new System.Drawing.Point(878, 447);
            this.btnDruckenRentenphase.Name = "btnDruckenRentenphase";
            this.btnDruckenRentenphase.Size = new System.Drawing.Size(101, 25);
            this.btnDruckenRentenphase.TabIndex = 37;
            this.btnDruckenRentenphase.TabStop = false;
            this.btnDruckenRentenphase.Tag = "printButtonBig";
            this.btnDruckenRentenphase.Text = "Drucken";
            this.btnDruckenRentenphase.Click += new System.EventHandler(this.btnDruckenRentenphase_Click);
            // 
            // pnlRentenphase.ClientArea
            // 
            this.pnlRentenphase.ClientArea.Controls.Add(this.fgRentenphase);
            this.pnlRentenphase.ClientArea.Controls.Add(this.fgRentenphaseSummen);
            this.pnlRentenphase.Location = new System.Drawing.Point(6, 37);
            this.pnlRentenphase.Name = "pnlRentenphase";
            this.pnlRentenphase.Size = new System.Drawing.Size(969, 395);
            this.pnlRentenphase.TabIndex = 13;
            // 
            // fgRentenphaseSummen
            // 
            appearance72.BackColor = System.Drawing.SystemColors.Window;
            appearance72.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgRentenphaseSummen.DisplayLayout.Appearance = appearance72;
            ultraGridBand5.Expandable = false;
            appearance73.BackColor = System.Drawing.Color.White;
            ultraGridBand5.Header.Appearance = appearance73;
            appearance74.BackColor = System.Drawing.Color.White;
            ultraGridBand5.Override.FixedRowAppearance = appearance74;
            this.fgRentenphaseSummen.DisplayLayout.BandsSerializer.Add(ultraGridBand5);
            this.fgRentenphaseSummen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRentenphaseSummen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphaseSummen.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance75.BackColor = System.Drawing.Color.White;
            this.fgRentenphaseSummen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance75;
            appearance76.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance76.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance76.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRentenphaseSummen.DisplayLayout.GroupByBox.Appearance = appearance76;
            appearance77.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRentenphaseSummen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance77;
            this.fgRentenphaseSummen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRentenphaseSummen.DisplayLayout.GroupByBox.Hidden = true;
            appearance78.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance78.BackColor2 = System.Drawing.SystemColors.Control;
            appearance78.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance78.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRentenphaseSummen.DisplayLayout.GroupByBox.PromptAppearance = appearance78;
            this.fgRentenphaseSummen.DisplayLayout.MaxColScrollRegions = 1;
            this.fgRentenphaseSummen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance79.BackColor = System.Drawing.SystemColors.Window;
            appearance79.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRentenphaseSummen.DisplayLayout.Override.ActiveCellAppearance = appearance79;
            appearance80.BackColor = System.Drawing.SystemColors.Window;
            appearance80.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRentenphaseSummen.DisplayLayout.Override.ActiveRowAppearance = appearance80;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgRentenphaseSummen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgRentenphaseSummen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgRentenphaseSummen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance81.BackColor = System.Drawing.SystemColors.Window;
            this.fgRentenphaseSummen.DisplayLayout.Override.CardAreaAppearance = appearance81;
            appearance82.BorderColor = System.Drawing.Color.Silver;
            appearance82.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgRentenphaseSummen.DisplayLayout.Override.CellAppearance = appearance82;
            this.fgRentenphaseSummen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgRentenphaseSummen.DisplayLayout.Override.CellPadding = 0;
            appearance83.BackColor = System.Drawing.Color.White;
            this.fgRentenphaseSummen.DisplayLayout.Override.FixedHeaderAppearance = appearance83;
            appearance84.BackColor = System.Drawing.Color.White;
            this.fgRentenphaseSummen.DisplayLayout.Override.FixedRowAppearance = appearance84;
            this.fgRentenphaseSummen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance85.BackColor = System.Drawing.SystemColors.Control;
            appearance85.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance85.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance85.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRentenphaseSummen.DisplayLayout.Override.GroupByRowAppearance = appearance85;
            appearance86.TextHAlignAsString = "Left";
            this.fgRentenphaseSummen.DisplayLayout.Override.HeaderAppearance = appearance86;
            this.fgRentenphaseSummen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgRentenphaseSummen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgRentenphaseSummen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance87.BackColor = System.Drawing.SystemColors.Window;
            appearance87.BorderColor = System.Drawing.Color.Silver;
            this.fgRentenphaseSummen.DisplayLayout.Override.RowAppearance = appearance87;
            this.fgRentenphaseSummen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphaseSummen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgRentenphaseSummen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRentenphaseSummen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRentenphaseSummen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance88.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgRentenphaseSummen.DisplayLayout.Override.TemplateAddRowAppearance = appearance88;
            this.fgRentenphaseSummen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgRentenphaseSummen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgRentenphaseSummen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgRentenphaseSummen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgRentenphaseSummen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgRentenphaseSummen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgRentenphaseSummen.Location = new System.Drawing.Point(3, 358);
            this.fgRentenphaseSummen.Name = "fgRentenphaseSummen";
            this.fgRentenphaseSummen.ShowContextMenuExportToExcel = false;
            this.fgRentenphaseSummen.ShowContextMenuExportToPdf = false;
            this.fgRentenphaseSummen.Size = new System.Drawing.Size(848, 20);
            this.fgRentenphaseSummen.TabIndex = 1;
            this.fgRentenphaseSummen.Text = "fgRentenphaseSummen";
            this.fgRentenphaseSummen.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgRentenphaseSummen.UseOwnExport = false;
            // 
            // fgRentenphase
            // 
            this.fgRentenphase.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance89.BackColor = System.Drawing.SystemColors.Window;
            appearance89.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgRentenphase.DisplayLayout.Appearance = appearance89;
            ultraGridBand6.Expandable = false;
            appearance90.BackColor = System.Drawing.Color.White;
            ultraGridBand6.Header.Appearance = appearance90;
            appearance91.BackColor = System.Drawing.Color.White;
            ultraGridBand6.Override.FixedRowAppearance = appearance91;
            this.fgRentenphase.DisplayLayout.BandsSerializer.Add(ultraGridBand6);
            this.fgRentenphase.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRentenphase.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphase.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance92.BackColor = System.Drawing.Color.White;
            this.fgRentenphase.DisplayLayout.EmptyRowSettings.CellAppearance = appearance92;
            appearance93.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance93.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance93.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRentenphase.DisplayLayout.GroupByBox.Appearance = appearance93;
            appearance94.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRentenphase.DisplayLayout.GroupByBox.BandLabelAppearance = appearance94;
            this.fgRentenphase.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgRentenphase.DisplayLayout.GroupByBox.Hidden = true;
            appearance95.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance95.BackColor2 = System.Drawing.SystemColors.Control;
            appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance95.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgRentenphase.DisplayLayout.GroupByBox.PromptAppearance = appearance95;
            this.fgRentenphase.DisplayLayout.MaxColScrollRegions = 1;
            this.fgRentenphase.DisplayLayout.MaxRowScrollRegions = 1;
            appearance96.BackColor = System.Drawing.SystemColors.Window;
            appearance96.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRentenphase.DisplayLayout.Override.ActiveCellAppearance = appearance96;
            appearance97.BackColor = System.Drawing.SystemColors.Window;
            appearance97.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgRentenphase.DisplayLayout.Override.ActiveRowAppearance = appearance97;
            this.fgRentenphase.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgRentenphase.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgRentenphase.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgRentenphase.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgRentenphase.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphase.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphase.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphase.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgRentenphase.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgRentenphase.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgRentenphase.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance98.BackColor = System.Drawing.SystemColors.Window;
            this.fgRentenphase.DisplayLayout.Override.CardAreaAppearance = appearance98;
            appearance99.BorderColor = System.Drawing.Color.Silver;
            appearance99.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgRentenphase.DisplayLayout.Override.CellAppearance = appearance99;
            this.fgRentenphase.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgRentenphase.DisplayLayout.Override.CellPadding = 0;
            appearance100.BackColor = System.Drawing.Color.White;
            this.fgRentenphase.DisplayLayout.Override.FixedHeaderAppearance = appearance100;
            appearance101.BackColor = System.Drawing.Color.White;
            this.fgRentenphase.DisplayLayout.Override.FixedRowAppearance = appearance101;
            this.fgRentenphase.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance102.BackColor = System.Drawing.SystemColors.Control;
            appearance102.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance102.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance102.BorderColor = System.Drawing.SystemColors.Window;
            this.fgRentenphase.DisplayLayout.Override.GroupByRowAppearance = appearance102;
            appearance103.TextHAlignAsString = "Left";
            this.fgRentenphase.DisplayLayout.Override.HeaderAppearance = appearance103;
            this.fgRentenphase.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgRentenphase.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgRentenphase.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance104.BackColor = System.Drawing.SystemColors.Window;
            appearance104.BorderColor = System.Drawing.Color.Silver;
            this.fgRentenphase.DisplayLayout.Override.RowAppearance = appearance104;
            this.fgRentenphase.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgRentenphase.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgRentenphase.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRentenphase.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgRentenphase.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance105.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgRentenphase.DisplayLayout.Override.TemplateAddRowAppearance = appearance105;
            this.fgRentenphase.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgRentenphase.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgRentenphase.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgRentenphase.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgRentenphase.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgRentenphase.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgRentenphase.Location = new System.Drawing.Point(3, 13);
            this.fgRentenphase.Name = "fgRentenphase";
            this.fgRentenphase.ShowContextMenuExportToExcel = false;
            this.fgRentenphase.ShowContextMenuExportToPdf = false;
            this.fgRentenphase.Size = new System.Drawing.Size(848, 345);
            this.fgRentenphase.TabIndex = 0;
            this.fgRentenphase.Text = "mainGrid1";
            this.fgRentenphase.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgRentenphase.UseOwnExport = false;
            // 
            // pnlInflation.ClientArea
            // 
            this.pnlInflation.ClientArea.Controls.Add(this.label5);
            this.pnlInflation.ClientArea.Controls.Add(this.neInflation);
            this.pnlInflation.Location = new System.Drawing.Point(588, 9);
            this.pnlInflation.Name = "pnlInflation";
            this.pnlInflation.Size = new System.Drawing.Size(269, 22);
            this.pnlInflation.TabIndex = 36;
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F);
            this.label5.Location = new System.Drawing.Point(3, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(106, 22);
            this.label5.TabIndex = 33;
            this.label5.Tag = "transparent";
            this.label5.Text = "Inflation";
            // 
            // neInflation
            // 
            appearance106.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance106.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance106.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neInflation.Appearance = appearance106;
            this.neInflation.AutoSize = false;
            this.neInflation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neInflation.DataFilter = percentageDataFilter1;
            this.neInflation.Location = new System.Drawing.Point(125, 0);
            this.neInflation.Margin = new System.Windows.Forms.Padding(0);
            this.neInflation.MaskInput = "nnn.nn\\%";
            this.neInflation.MaxValue = 100;
            this.neInflation.Name = "neInflation";
            this.neInflation.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neInflation.PromptChar = ' ';
            this.neInflation.ReadOnly = true;
            this.neInflation.Size = new System.Drawing.Size(120, 22);
            this.neInflation.TabIndex = 31;
            this.neInflation.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neInflation.TabStop = false;
            // 
            // utabCtrlDetailAnalysen
            // 
            this.utabCtrlDetailAnalysen.Controls.Add(this.ultraTabSharedControlsPage1);
            this.utabCtrlDetailAnalysen.Controls.Add(this.utabAnsparphase);
            this.utabCtrlDetailAnalysen.Controls.Add(this.utabDarlehensphase);
            this.utabCtrlDetailAnalysen.Controls.Add(this.utabRentenphase);
            this.utabCtrlDetailAnalysen.Location = new System.Drawing.Point(12, 49);
            this.utabCtrlDetailAnalysen.Name = "utabCtrlDetailAnalysen";
            this.utabCtrlDetailAnalysen.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.utabCtrlDetailAnalysen.Size = new System.Drawing.Size(993, 507);
            this.utabCtrlDetailAnalysen.TabIndex = 33;
            ultraTab1.Key = "utabAnsparphase";
            ultraTab1.TabPage = this.utabAnsparphase;
            ultraTab1.Text = "Ansparphase";
            ultraTab2.Key = "utabDarlehensphase";
            ultraTab2.TabPage = this.utabDarlehensphase;
            ultraTab2.Text = "Darlehensphase";
            ultraTab3.Key = "utabRentenphase";
            ultraTab3.TabPage = this.utabRentenphase;
            ultraTab3.Text = "Besteuerungsphase";
            this.utabCtrlDetailAnalysen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(989, 481);
            // 
            // DetailAnalysen
            // 
            this.ClientSize = new System.Drawing.Size(1017, 591);
            this.Controls.Add(this.utabCtrlDetailAnalysen);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "DetailAnalysen";
            this.Controls.SetChildIndex(this.utabCtrlDetailAnalysen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.utabAnsparphase.ResumeLayout(false);
            this.pnlAnsparphase.ResumeLayout(false);
            this.pnlBausparsumme.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBausparsumme)).EndInit();
            this.pnlGrafikAnsparphase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgAnsparphaseSummen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgAnsparphase)).EndInit();
            this.utabDarlehensphase.ResumeLayout(false);
            this.pnlDarlehensphase.ResumeLayout(false);
            this.pnlBankdarlehen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBankdarlehen)).EndInit();
            this.pnlGrafikDarlehensphase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgDarlehensphaseSummen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgDarlehensphase)).EndInit();
            this.pnlBauspardarlehen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBauspardarlehen)).EndInit();
            this.utabRentenphase.ResumeLayout(false);
            this.pnlRentenphase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.fgRentenphaseSummen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fgRentenphase)).EndInit();
            this.pnlInflation.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlDetailAnalysen)).EndInit();
            this.utabCtrlDetailAnalysen.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code
    }
}
