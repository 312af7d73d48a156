/*
 * Supplies fixed slices for a pie chart of Gründe für Berufsunfähigkeit, each slice a label with a
 * share. It also holds the mask caption, source and chart caption texts. The constructor fills the
 * list once, and the getters return the stored constants and the list itself.
 */
using Common_Base.Types.Charting;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoGruendeBU
    {
        /// <summary>
        /// The two literals are joined at compile time into one constant string.
        /// </summary>
        private const string TEXT_QUELLE = "Quelle: Deutsche Rentenversicherung Bund, Rentenversicherung in Zahlen 2009, " +
                                           "Rentenzugänge 2008";
        private const string TEXT_MASK_CAPTION = "Gründe für Berufsunfähigkeit";
        private const string TEXT_CHART_CAPTION = "";

        private readonly IListJN<ZusatzInfoPieChartData> listGruendeBU = new ListJN<ZusatzInfoPieChartData>();

        public DatenDetailInfoGruendeBU()
        {
            initListGruende();
        }

        /// <summary>
        /// The eight shares are doubles that sum to exactly 1.0 (0.35 + 0.16 + 0.14 + 0.06 + 0.11 +
        /// 0.04 + 0.03 + 0.11), so changing one share means adjusting another to keep the whole.
        /// The slices are not sorted by size: Nerven at 0.06 comes before Kreislauf at 0.11.
        /// </summary>
        private void initListGruende()
        {
            getListGruendeBU().add(new ZusatzInfoPieChartData("Psychische Krankheiten", 0.35));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Skelett, Muskeln", 0.16));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Neubildungen", 0.14));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Nerven", 0.06));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Kreislauf", 0.11));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Verdauung", 0.04));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Atmungsorgane", 0.03));
            getListGruendeBU().add(new ZusatzInfoPieChartData("Sonstige", 0.11));
        }

        /// <summary>
        /// Returns the stored list, not a copy, so changes made through it reach every later caller
        /// of this instance.
        /// </summary>
        public IListJN<ZusatzInfoPieChartData> getListGruendeBU()
        {
            return listGruendeBU;
        }

        public string getTextMaskCaption()
        {
            return TEXT_MASK_CAPTION;
        }

        public string getTextQuelle()
        {
            return TEXT_QUELLE;
        }

        public string getTextChartCaption()
        {
            return TEXT_CHART_CAPTION;
        }
    }
}
