using System.Data;
using EvnoTo.INVEST.Model.Types.Enums;

namespace DrateMex.CustomControls.INVEST
{
    /// <summary>
    /// The fund grids' data: the fund groups to choose from with their funds, and the chosen funds
    /// under their recommendation (with their shares). The relation names are the band keys the
    /// grids test.
    /// </summary>
    public class DataSet_FendeDors : DataSet
    {
        public DataTable DataTableFondsChoosable { get; }
        public DataTable DataTableDataChoosable { get; }
        public DataTable DataTableFonds { get; }
        public DataTable DataTableData { get; }

        public DataSet_FendeDors()
        {
            DataSetName = "DataSet_FendeDors";
            // Fund groups are stored as their text (the group enum or a product code).
            DataTableFondsChoosable = tabelle("DataTableFondsChoosable", "Fondgruppe", typeof(string), "Fondgruppenbezeichnung", typeof(string));
            DataTableDataChoosable = tabelle("DataTableDataChoosable", "Fondgruppe", typeof(string), "Name", typeof(string), "Empfehlung", typeof(Empfehlung),
                                             "EmpfehlungText", typeof(string), "Id", typeof(string), "Info", typeof(string));
            DataTableFonds = tabelle("DataTableFonds", "Empfehlung", typeof(Empfehlung), "EmpfehlungText", typeof(string));
            DataTableData = tabelle("DataTableData", "Empfehlung", typeof(Empfehlung), "Name", typeof(string), "Anteil", typeof(decimal),
                                    "Id", typeof(string), "Info", typeof(string));
            Relations.Add("DataTableFondsChoosable_DataTableDataChoosable", DataTableFondsChoosable.Columns["Fondgruppe"], DataTableDataChoosable.Columns["Fondgruppe"], false);
            Relations.Add("DataTableFonds_DataTableData", DataTableFonds.Columns["Empfehlung"], DataTableData.Columns["Empfehlung"], false);
        }

        private DataTable tabelle(string name, params object[] spalten)
        {
            DataTable table = Tables.Add(name);
            for (int i = 0; i < spalten.Length; i += 2)
            {
                table.Columns.Add((string)spalten[i], (System.Type)spalten[i + 1]);
            }
            return table;
        }
    }
}
