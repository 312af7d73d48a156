/*
 * Extends the shared evaluation table with one extra choice, the provision gap in old age per
 * year, placed ahead of the inherited choices. FillCombobox adds that entry and selects it, and
 * FillTabelle sends it to createColumnInfoVersorgungsLueckeImAlter while leaving every other name
 * to the base class. That method builds five column descriptions and one row per year, keeps the
 * fetched list in versorgungsLueckeAlter and hands columns and rows to the grid. The print handler
 * reads that kept list. Each entry point returns early when there is no application context.
 */
using Common_Base.Application;
using Common_Base.Types.Finance;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Grids;
using System.Collections.Generic;

namespace Tool_UI.DRAMEVAN.ApplicationControls
{
    /// <summary>
    /// UserControl zur Anzeige der VersorgungssituationsAuswertung mit einem ComboBox und einer Tabelle
    /// </summary>
    public partial class VersorgungsAuswertungTabelle : Common_UI.ApplicationControls.VersorgungsAuswertungTabelle
    {
        /// <summary>
        /// Assigned only in createColumnInfoVersorgungsLueckeImAlter and read by the print handler;
        /// choosing another table in the combo box does not replace it.
        /// </summary>
        private IListJN<VersorgungsLueckeImAlter> versorgungsLueckeAlter;

        /// <summary>
        /// Constructor
        /// </summary>
        public VersorgungsAuswertungTabelle()
        {
            InitializeComponent();
            // Without an application context the constructor stops after InitializeComponent, so
            // setVisualStyle is not applied.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            setVisualStyle();
        }

        /// <summary>
        /// Befüllt ContextMenuStrip und die ComboBox für die Auswahl
        /// </summary>
        protected override void FillCombobox()
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The base call fills the inherited entries first; inserting at index 0 then puts the
            // gap entry before them, and SelectedIndex 0 makes it the initial selection.
            base.FillCombobox();
            AuswertungTabellenData tabellenData = new AuswertungTabellenData();
            // This key must equal the case label in FillTabelle, otherwise the entry falls through
            // to the base table logic.
            AuswertungDataObjekt auswertungData = tabellenData.getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER");

            bindingAuswahlTabelle.Insert(0, new KeyValuePair<AuswertungDataObjekt, string>(auswertungData, auswertungData.Text));
            cmbAuswahlTabelle.SelectedIndex = 0;
        }

        /// <summary>
        /// Befüllt die Tabelle
        /// </summary>
        /// <param name="selectedComboBoxItem">AuswertungDataObjekt object</param>
        protected override void FillTabelle(AuswertungDataObjekt selectedComboBoxItem)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Example: the name "VERSORGUNGSLUECKE_ALTER" builds the gap table here, while any
            // other name is handled by the base class.
            switch (selectedComboBoxItem.Name)
            {
                case "VERSORGUNGSLUECKE_ALTER":
                    createColumnInfoVersorgungsLueckeImAlter();
                    break;
                default:
                    base.FillTabelle(selectedComboBoxItem);
                    break;
            }
        }

        /// <summary>
        /// ColumnInfo für Tabelle mit Versorgungslücke erstellen
        /// (aus SzenarioDaten AnalyseVersorgungssituationAlter)
        /// </summary>
        private void createColumnInfoVersorgungsLueckeImAlter()
        {
            IListJN<GridColumnDescription> columnInfo = new ListJN<GridColumnDescription>();

            // The five columns differ only in header, value type, width and format; "C2" shows the
            // decimal amounts as currency with two decimals, while the year column has no format.
            columnInfo.add(new GridColumnDescription("Jahr", typeof(int), 44, string.Empty, true, GridColumnDescription.TextAlignment.RIGHT,
                null, false, GridColumnDescription.TextAlignment.LEFT));

            columnInfo.add(new GridColumnDescription("Rentenbedarf", typeof(decimal), 92, "C2", true, GridColumnDescription.TextAlignment.RIGHT,
                null, false, GridColumnDescription.TextAlignment.LEFT));
            columnInfo.add(new GridColumnDescription("Deckung mit bestehender Nettoversorgung", typeof(decimal), 243, "C2", true, GridColumnDescription.TextAlignment.RIGHT,
                null, false, GridColumnDescription.TextAlignment.LEFT));
            columnInfo.add(new GridColumnDescription("bestehende Nettoüberversorgung", typeof(decimal), 263, "C2", true, GridColumnDescription.TextAlignment.RIGHT,
                null, false, GridColumnDescription.TextAlignment.LEFT));
            columnInfo.add(new GridColumnDescription("Versorgungslücke", typeof(decimal), 114, "C2", true, GridColumnDescription.TextAlignment.RIGHT,
                null, false, GridColumnDescription.TextAlignment.LEFT));

            IListJN<object[]> data = new ListJN<object[]>();

            // The rows depend on the display month and year from getAnzeigeMonatJahr, and the list
            // is kept in the field so printing uses the same rows.
            versorgungsLueckeAlter = Kunde.getSzenario().getTabellen().getTabelleVersorgungsLueckeImAlter(getAnzeigeMonatJahr());
            foreach (VersorgungsLueckeImAlter item in versorgungsLueckeAlter)
            {
                // The value order must follow the column order above: year, need, coverage,
                // over-provision, gap.
                data.add(new object[] {   item.getJahr(), 
                                          item.getRentenbedarf(), 
                                          item.getAltersDeckungBestehendeVersorgung(),
                                          item.getAltersUeberversorgungBestehendeVersorgung(),
                                          item.getAltersVersorgungsluecke()});
            }
            flexTabelle.setData(columnInfo, data);
        }

        /// <summary>
        /// Button Drucken um auf Druckvorlagenseite zu wechseln
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected override void btnDrucken_Click(object sender, System.EventArgs e)
        {
            // Prints from the rows of the last gap table built, not from whatever table the combo
            // box currently shows.
            DruckeVersorgungssituation(versorgungsLueckeAlter);
        }
    }
}
