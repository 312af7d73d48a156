/*
 * Shows the tax figures of a capital pension's savings phase as a yearly table plus a one-row
 * totals grid, built from either a VersorgungswegKapital or a VersorgungswegFondswechsel.
 * Assigning either property stores it and, when it is non-null, calls fillGUI. fillGUI turns the
 * source into rows of eleven values, describes eleven matching columns and hands both to the main
 * grid, then writes the totals as column captions of the second grid. The radio buttons drive the
 * monatswerte flag through toggleMonatsWerte, which rebuilds the table per year or per month. When
 * both sources are set, the Kapital source is used as long as it yields output.
 */
using System;
using System.Windows.Forms;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Common_UI.Components.Grids;
using Common_Base.Types.Finance;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class SteuernAnsparphase : UIBasisControl
    {

        #region Variables and Constants

        /// <summary>
        /// Preferred data source; fillGUI checks it first and uses it whenever its
        /// getVersorgungsweg() returns non-null output.
        /// </summary>
        VersorgungswegKapital versorgungswegKapital;
        /// <summary>
        /// Fallback source, used only when the Kapital source is absent or yields no output, and
        /// only if it holds at least one entry.
        /// </summary>
        VersorgungswegFondswechsel versorgungswegFondswechsel;
        
        /// <summary>
        /// False shows yearly values and true shows monthly ones; it is changed only by
        /// toggleMonatsWerte.
        /// </summary>
        bool monatswerte = false;

        #endregion
        #region Constructors

        public SteuernAnsparphase()
        {
            InitializeComponent();
            this.setVisualStyle();

            // Starts in yearly mode by checking the year button; the month button stays unchecked,
            // so its CheckedChanged handler does not run here.
            rdbProJahr.Checked = !monatswerte;
        }

	    #endregion
        #region Getter and Setter
        
        public VersorgungswegKapital VersorgungswegKapital
        {
            get { return versorgungswegKapital; }
            // A null value clears the field but leaves the grids showing their previous content,
            // because fillGUI is skipped.
            set
            {
                versorgungswegKapital = value;
                if (value != null) fillGUI();
            }
        }

        public VersorgungswegFondswechsel VersorgungswegFondswechsel
        {
            get { return versorgungswegFondswechsel; }
            set
            {
                versorgungswegFondswechsel = value;
                if (value != null) fillGUI();
            }
        }

        /// <summary>
        /// Read-only view of the display mode, so callers can learn it but not change it.
        /// </summary>
        public bool Monatswerte
        {
            get { return this.monatswerte; }
        }

        #endregion
        #region Public Methods
        
        /// <summary>
        /// Builds the rows and the column layout of both grids from whichever source applies. If
        /// neither source supplies data, the main grid gets its columns with no rows, and the
        /// totals grid keeps its last content.
        /// </summary>
        public override void fillGUI()
        {
            VersorgungswegeOutput output = null;
            IListJN<Object[]> data = new ListJN<Object[]>();
            // Header of the eighth column; it stays empty when neither branch below sets it.
            string ertrag = String.Empty;

            #region prepare Data

            if (versorgungswegKapital != null)
            {
                output = versorgungswegKapital.getVersorgungsweg();
                // The caption depends on whether the product accumulates its income or reinvests
                // it.
                if (versorgungswegKapital.isThesErtragJaNein()) ertrag = "thesaurierter\nErtrag";
                else ertrag = "wieder\nangelegter Ertrag";

            }

            if (output != null)
            {
                // The loop length comes from the VersorgungVI savings phase, and the same index
                // reads ErtragInvestmentfondsAlleJahre and the VersorgungGesamt savings phase.
                // Those lists must have at least as many entries, or get(i) fails.
                for (int i = 0; i < output.getVersorgungVI().getAnsparphase().size(); i++)
                {

                    decimal endSteuer;
                    // The final tax deduction belongs only to the last year of the savings phase;
                    // every earlier row shows 0.
                    if (i == output.getVersorgungVI().getAnsparphase().size() - 1)
                        endSteuer = output.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
                    else
                        endSteuer = 0M;

                    decimal tmp = output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragThesauriert();

                    // In monthly mode, yearly flows are divided by 12; for example, an
                    // Ausgabeaufschlag of 1200 becomes 100. Jahr and Kapital are not divided, and
                    // the contribution comes from the already monthly AnsparphaseMonatsWerte.
                    if (monatswerte)
                    {
                        data.add(new Object[] { output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getJahr(),
                            output.getVersorgungGesamt().getAnsparphase().get(i).getAnsparphaseMonatsWerte().getSparleistung(),
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getAusgabeaufschlag() / 12,
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragWertsteigerung() / 12,
                             endSteuer / 12,
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragSofortSteuerabschlag() / 12,
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSofortSteuerabschlag() / 12,
                             tmp / 12,
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getKapital(),
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSteuerVorabpauschale() / 12,
                             output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getHochrechnungSteuerVorabpauschale() / 12 });
                    }
                    else
                    {
                        // Value order must match the eleven column descriptions below, from Jahr
                        // to the projected tax on the Vorabpauschale.
                        data.add(new Object[] { output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getJahr(),
                            output.getVersorgungGesamt().getAnsparphase().get(i).getSparleistung(),
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getAusgabeaufschlag(),
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragWertsteigerung(),
                            endSteuer,
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getErtragSofortSteuerabschlag(),
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSofortSteuerabschlag(),
                            tmp,
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getKapital(),
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getSteuerVorabpauschale(),
                            output.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(i).getHochrechnungSteuerVorabpauschale() });
                    }




                }

                // Totals come from the same output object that produced the rows.
                fillFgBeitraegeSummen(output);
            }
            else if (versorgungswegFondswechsel != null && versorgungswegFondswechsel.getVersorgungswegeKapital().size() > 0)
            {
                // The caption is taken from the first contained Kapital path only, which is why
                // the size check above requires at least one entry.
                if (versorgungswegFondswechsel.getVersorgungswegeKapital().get(0).isThesErtragJaNein()) ertrag = "thesaurierter\nErtrag";
                else ertrag = "wieder\nangelegter Ertrag";

                // The yearly or monthly conversion is left to the source itself, by passing the
                // current mode.
                foreach (KapitalWerteAlleJahre werte in versorgungswegFondswechsel.getKapitalWerteAlleJahreListe(monatswerte))
                {
                    data.add(new Object[] { werte.getJahr(),
                        werte.getBeitrag(),
                        werte.getAusgabeaufschlag(),
                        werte.getErtragWertsteigerung(),
                        werte.getEndsteuerabschlag(),
                        werte.getErtragSofortSteuerabschlag(),
                        werte.getSofortSteuerabschlag(),
                        werte.getErtragThesauriert(),
                        werte.getKapitalwertrentenbeginnjahr(),
                        werte.getSteuerVorabpauschale(),
                        werte.getHochrechnungSteuerVorabpauschale()                       
                    });

                }

                fillFgBeitraegeSummenFondswechsel();
            }
         

            #endregion

            #region fill fgBeitraege
            // Each description gives the caption, the cell type, the width in pixels, a format
            // string, a flag and the alignment. "C2" formats decimals as currency with two decimal
            // places.
            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            spalten.add(new GridColumnDescription("Jahr", typeof(int), 53, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Beitrag", typeof(decimal), 85, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Ausgabe-\naufschlag", typeof(decimal), 105, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Wertsteigerung", typeof(decimal), 105, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Steuer bei\nAuszahlung", typeof(decimal), 99, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("ordentlicher Ertrag", typeof(decimal), 130, "C2", false, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Steuern auf\nordentlichen Ertrag", typeof(decimal), 116, "C2", false, GridColumnDescription.TextAlignment.RIGHT));
            // Caption chosen in the data step, so the header matches the source's income
            // treatment.
            spalten.add(new GridColumnDescription(ertrag, typeof(decimal), 116, "C2", false, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Kapital\nnach Steuer", typeof(decimal), 130, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("Steuer auf\nVorabpausch.\n(Privatverm.)", typeof(decimal), 130, "C2", true, GridColumnDescription.TextAlignment.RIGHT));
            spalten.add(new GridColumnDescription("hochgezinste\nSteuer auf\nVorabpausch.", typeof(decimal), 130, "C2", true, GridColumnDescription.TextAlignment.RIGHT));

            // Columns are matched to the Object[] entries by position, so adding or reordering a
            // value needs the same change in both the rows and this list.
            fgBeitraege.setData(spalten, data);
            // Three header lines fit the longest captions, which contain two line breaks.
            fgBeitraege.DisplayLayout.Bands[0].ColHeaderLines = 3;
            fgBeitraege.DisplayLayout.Scrollbars = Scrollbars.Vertical;
            #endregion



        }

        /// <summary>
        /// Fills the totals grid with no data rows; the sums appear as column captions, formatted
        /// as euro text, in a single header line below the main table.
        /// </summary>
        private void fillFgBeitraegeSummen(VersorgungswegeOutput output)
        {
            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            // Widths follow the main grid's widths, so the total contribution sits under the
            // Beitrag column.
            spalten.add(new GridColumnDescription("Summe", typeof(string), 53, string.Empty, true));
            spalten.add(new GridColumnDescription(FormatJN.EUROWertLong(output.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung(), "€"), typeof(string), 85, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 105, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 99, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 130, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 116, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 116, string.Empty, true));
            // The eighth and last column carries the sum of the projected tax on the
            // Vorabpauschale.
            spalten.add(new GridColumnDescription(FormatJN.EUROWertLong(output.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale(), "€"), typeof(string), 130, string.Empty, true));

            // Null data means only the header is shown, which fits the 20-pixel height of this
            // grid.
            fgBeitraegeSummen.setData(spalten, null);
            fgBeitraegeSummen.DisplayLayout.Scrollbars = Scrollbars.None;

        }

        /// <summary>
        /// Same layout as fillFgBeitraegeSummen, but the totals come from the Fondswechsel source;
        /// the contribution sum leaves out the single premium.
        /// </summary>
        private void fillFgBeitraegeSummenFondswechsel()
        {
            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            spalten.add(new GridColumnDescription("Summe", typeof(string), 53, string.Empty, true));
            spalten.add(new GridColumnDescription(FormatJN.EUROWertLong(versorgungswegFondswechsel.getSummeSparleistungOhneEinmalbeitrag(), "€"), typeof(string), 85, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 105, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 99, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 130, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 116, string.Empty, true));
            spalten.add(new GridColumnDescription(string.Empty, typeof(string), 116, string.Empty, true));
            spalten.add(new GridColumnDescription(FormatJN.EUROWertLong(versorgungswegFondswechsel.getSummeHochrechnungSteuerVorabpauschale(), "€"), typeof(string), 130, string.Empty, true));

            fgBeitraegeSummen.setData(spalten, null);
            fgBeitraegeSummen.DisplayLayout.Scrollbars = Scrollbars.None;

        }

        #endregion
        #region Event Handling

        /// <summary>
        /// Only the month button is wired. Because both buttons share a container, checking the
        /// year button unchecks this one and still raises the event.
        /// </summary>
        private void rdbProMonat_CheckedChanged(object sender, EventArgs e)
        {
            toggleMonatsWerte();
        }

        #endregion
        #region private Methods
        private void toggleMonatsWerte()
        {
            // Monthly mode needs the month button checked and the year button unchecked; every
            // other state falls back to yearly values.
            if (rdbProMonat.Checked && !rdbProJahr.Checked) monatswerte = true;
            else monatswerte = false;
            // The grid is refreshed whenever either data source is set.
            if (versorgungswegKapital != null || versorgungswegFondswechsel != null) fillGUI();
        }

        #endregion

    }
}
