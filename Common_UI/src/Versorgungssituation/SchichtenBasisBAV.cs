/*
 * Fills a two-column overview grid of provision paths from the customer's data. It first stores
 * the path holdings, filtered by this view's provision paths, and then reads them back so that
 * each holding gives one row. The rows hold the path's display text and a monthly gross
 * contribution. The grid font is set last.
 */
using Common_Base.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Grids;

namespace Common_UI.Versorgungssituation
{
    public class SchichtenBasisBAV : SchichtenBasis
    {
        #region Protected
        #region Methods: SchichtenBasis
        /// <summary>
        /// Generiert die Grid-Struktur
        /// </summary>
        protected override void setGridGUI()
        {
            IListJN<GridColumnDescription> gridSchichtenUebersicht = new ListJN<GridColumnDescription>();
            gridSchichtenUebersicht.add(
                new GridColumnDescription("Art", typeof(string), 240, string.Empty, true, GridColumnDescription.TextAlignment.LEFT));
            // The "C2" format shows the monthly value as currency with two decimals.
            gridSchichtenUebersicht.add(
                new GridColumnDescription("Bruttobeitrag pro Monat", typeof(decimal), 130, "C2", true));

            IListJN<object[]> gridSchichtenUebersichtValues = new ListJN<object[]>();

            // Versorgungswegbestände der Versorgungssituation werden befüllt
            this.setVersorgungswegBestaende(ListUtil.getVersorgungswegBestandListe(Kunde.getVersorgungssituation().getVersorgungswegListe(), this.getVersorgungswege(), true));

            // Each row array must match the column list in order and count: text first, then the
            // amount.
            foreach (VersorgungswegBestand vwb in this.getVersorgungswegBestaende())
            {
                // The two yearly savings amounts are added and then split by month, for example
                // (1200 + 600) / 12 = 150.
                gridSchichtenUebersichtValues.add(new object[] { EnumTextPairProvider.getEnumTextPair(vwb.getVersorgungswegType()).getText(), (vwb.getSparleistung() + vwb.getSparleistung_BAVAG()) / 12 });
            }

            this.fgSchichtenUebersicht.setData(gridSchichtenUebersicht, gridSchichtenUebersichtValues);

            fgSchichtenUebersicht.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            fgSchichtenUebersicht.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25f;
        }

        #endregion
        #endregion
        #region Public
        #region Constructors: SchichtenBasisBAV
        /// <summary>
        /// Instantiiert eine neue Instanz der Klasse <see cref="SchichtenBasisBAV"/>.
        /// </summary>
        public SchichtenBasisBAV()
            : base()
        {

        }
        #endregion
        #endregion
    }
}
