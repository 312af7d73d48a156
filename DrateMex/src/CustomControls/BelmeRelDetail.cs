/*
 * Shows a read-only grid of the products chosen for implementation. SetData keeps only the product
 * list and rebuilds the grid through fillGUI, which redefines the columns, collects one row per
 * implemented product and hands both to the grid.
 */
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace DrateMex.CustomControls
{
    /// <summary>
    /// Details of the products chosen for implementation, one row each: contribution, start of
    /// cover, fund share and the capital and pension they lead to. Read-only; the products are
    /// edited in the product grid (BelmeRel).
    /// </summary>
    public class BelmeRelDetail : UIBasisControl
    {
        private readonly MainGrid grid = new MainGrid();
        private IListJN<VersorgungswegRente> rentenProdukte;

        public BelmeRelDetail()
        {
            grid.Dock = DockStyle.Fill;
            Controls.Add(grid);
        }

        /// <summary>The same arguments as BelmeRel.setData; only the products are shown.</summary>
        public void SetData(IListJN<VersorgungswegRente> rentenProdukte, Produktvergleichsauswahl produktAuswahl, eBeratungsauswahl beratungsauswahl, bool allowEditingUmsetzung, IController controller, EvnoTo.Model.Types.Enums.Produktlinie produktlinie)
        {
            this.rentenProdukte = rentenProdukte;
            fillGUI();
        }

        public override void fillGUI()
        {
            // Before SetData has run, or once the control is disposed, the grid keeps whatever it
            // showed before.
            if (rentenProdukte == null || IsDisposed)
            {
                return;
            }
            // The columns are rebuilt on every call; "C2" shows currency with two decimals and
            // "P0" a whole percent, so a fund share of 0.35 appears as about 35 %.
            IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();
            spalten.add(new GridColumnDescription("Vorsorgeprodukt", typeof(string), 220, string.Empty, true, null, false));
            spalten.add(new GridColumnDescription("Versicherungs-\nbeginn", typeof(string), 80, string.Empty, true, null, false));
            spalten.add(new GridColumnDescription("Bruttobeitrag\np.M.", typeof(decimal), 90, "C2", true, null, false));
            spalten.add(new GridColumnDescription("Fondsanteil", typeof(decimal), 80, "P0", true, null, false));
            spalten.add(new GridColumnDescription("Kapital zur\nVerrentung", typeof(decimal), 100, "C2", true, null, false));
            spalten.add(new GridColumnDescription("Bruttorente\np.M.", typeof(decimal), 90, "C2", true, null, false));
            IListJN<object[]> werte = new ListJN<object[]>();
            foreach (VersorgungswegRente rente in rentenProdukte)
            {
                // Products not marked for implementation get no row, so three products with one of
                // them implemented give a single row.
                if (rente.isUmsetzung())
                {
                    // The values follow the column order above; the start date is passed as text
                    // to match its string column.
                    werte.add(new object[] { rente.getProdukt(), rente.getVersicherungsbeginnVI().toShortDateString(), rente.getBruttobeitrag(), rente.getAnteilFENTATIAFonds(), rente.getAngespartesKapital(), rente.getBruttorente() });
                }
            }
            grid.setData(spalten, werte);
            // Two header lines leave room for the headers that are split by a line break.
            grid.DisplayLayout.Bands[0].ColHeaderLines = 2;
        }
    }
}
