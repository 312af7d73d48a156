/*
 * Fills a grid with one row per entry in the scenario's table of the pension gap after
 * implementation. setData stores the two flags for the pension and capital product columns and
 * then calls fillGUI. fillGUI builds the column descriptions and the matching row arrays and hands
 * both to the grid.
 */
using System;
using Common_Base.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;

namespace Common_UI.CustomControls.Versorgungsluecke
{
    public partial class TabelleVersorgungslueckeNachUmsetzung : UIBasisControl
    {
        /// <summary>
        /// Both flags start as true, so if fillGUI runs before setData, true is passed for all four
        /// product columns.
        /// </summary>
        private bool showKaptial = true;

        private bool showRenten = true;

        public TabelleVersorgungslueckeNachUmsetzung()
        {
            InitializeComponent();
        }

        public void setData(bool showKapital, bool showRenten1)
        {
            showKaptial = showKapital;
            showRenten = showRenten1;
            fillGUI();
        }


        public override void fillGUI()
        {

            IListJN<VersorgungsLueckeNachUmsetzung> collVersorgungslueckeNachUmsetzung =
                Kunde.getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();

            // The nine descriptions must stay in the same order as the nine values in each row
            // array below. A "\n" in a header starts a new header line, with three lines at most,
            // which matches ColHeaderLines = 3. "C2" formats a value as currency with two
            // decimals.
            var inhalt = new ListJN<GridColumnDescription>();
            inhalt.add(new GridColumnDescription("Jahr", typeof (Int32), 44, string.Empty));
            inhalt.add(new GridColumnDescription("Rentenbedarf", typeof (decimal), 91, "C2"));
            inhalt.add(new GridColumnDescription("Deckung mit\nbestehender\nVersorgung", typeof (decimal), 84, "C2"));
            inhalt.add(new GridColumnDescription("bestehende\nÜberversorgung", typeof (decimal), 100, "C2"));
            inhalt.add(new GridColumnDescription("Deckung mit\nRentenprodukten", typeof (decimal), 107, "C2", showRenten));
            inhalt.add(new GridColumnDescription("Überversorgung\nRentenprodukte", typeof (decimal), 105, "C2", showRenten));
            inhalt.add(new GridColumnDescription("Deckung mit\nKapitalprodukten", typeof (decimal), 109, "C2", showKaptial));
            inhalt.add(new GridColumnDescription("Überversorgung\nKapitalprodukte", typeof (decimal), 103, "C2", showKaptial));
            inhalt.add(new GridColumnDescription("Versorgungslücke", typeof (decimal), 110, "C2"));
            var werte = new ListJN<object[]>();
            foreach (VersorgungsLueckeNachUmsetzung it in collVersorgungslueckeNachUmsetzung)
            {
                // All nine values are added even when a column's flag is false, so each value
                // stays at the position of its description.
                werte.add(new Object[]
                {
                    it.getJahr(),
                    it.getRentenbedarf(),
                    it.getAltersDeckungBestehendeVersorgung(),
                    it.getAltersUeberversorgungBestehendeVersorgung(),
                    it.getAltersDeckungRentenprodukte(),
                    it.getAltersUeberversorgungRentenprodukte(),
                    it.getAltersDeckungKapitalprodukte(),
                    it.getAltersUeberversorgungKapitalprodukte(),
                    it.getVersorgungsluecke(),
                });
            }

            flexVersorgungslueckeNachUmsetzung.setData(inhalt, werte);
            flexVersorgungslueckeNachUmsetzung.DisplayLayout.Bands[0].ColHeaderLines = 3;

        }

    }
}
