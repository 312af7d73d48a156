/*
 * Fills the overview grid with one row per provision holding of the customer. The column layout is
 * fixed first. The holdings are then recomputed from the customer's provision situation and the
 * paths returned by getVersorgungswege, stored through setVersorgungswegBestaende and read back
 * for the row loop. Columns and rows are handed to the grid together in one call.
 */
using Common_Base.Enums;
using Common_Base_Calc.Types;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Grids;

namespace Common_UI.Versorgungssituation
{
    public class SchichtenBasisVorsorge : SchichtenBasis
    {
        protected override void setGridGUI()
        {
            var columns = new ListJN<GridColumnDescription>();

            // Each column's position must match the position of its value in the row arrays built
            // below, so reordering one without the other puts values under the wrong headings.
            columns.add(new GridColumnDescription("fällig", typeof (int), 38, string.Empty, true,null, false));
            columns.add(new GridColumnDescription("Art", typeof (string), 240, string.Empty, true,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT, null, false,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT));
            columns.add(new GridColumnDescription("Bezeichnung", typeof (string), 134, string.Empty, true,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT, null, false,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT));
            columns.add(new GridColumnDescription("Bruttobeitrag pro Monat", typeof (decimal), 150, "C2", true, null, false));
            columns.add(new GridColumnDescription("Zuordnung", typeof(string), 66, "C2", true,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT, null, false,
                Components.Grids.GridColumnDescription.TextAlignment.LEFT));

            var rows = new ListJN<object[]>();
            // The holdings are stored before the loop so that the loop reads the freshly computed
            // list.
            setVersorgungswegBestaende(ListUtil.getVersorgungswegBestandListe(Kunde.getVersorgungssituation().getVersorgungswegListe(), getVersorgungswege(), true));
            
            foreach (var vwb in getVersorgungswegBestaende())
            {
                // The monthly gross contribution is the sum of both savings amounts divided by 12;
                // for example, 1200 and 600 give 150.
                rows.add(new object[]
                             {
                                 vwb.getFaellig(),
                                 vwb.getVersorgungswegType().getEnumTextPair().getText(),
                                 vwb.getBezeichnung(),
                                 (vwb.getSparleistung() + vwb.getSparleistung_BAVAG()) / 12,
                                 vwb.getVipa().getEnumTextPair().getText()
                             });
            }
            fgSchichtenUebersicht.setData(columns, rows);
        }
    }
}
