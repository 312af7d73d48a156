/*
 * Supplies fixed data for a chart of yearly changes in the Rentenversicherung
 * Beitragsbemessungsgrenzen: one list for West, one for East, and the caption, source, bar-label
 * and note texts that go with them. The constructor fills both lists once through the two private
 * init methods. Every getter returns either a stored constant or the stored list reference, so all
 * callers of one instance share the same two lists. Nothing is computed or loaded at run time, so
 * changing the figures means editing the init methods.
 */
using Common_Base.Types.Charting;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;


namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoBBGGRV
    {
        /// <summary>
        /// Bar labels. The West text goes with listSteigerungBBGRVWest and the East text with
        /// listSteigerungBBGRVOst through the matching getters.
        /// </summary>
        private const string TEXT_BAR_STEIGERUNG_BBGRV_WEST = "Veränderung der BBG Rentenversicherung (West)";
        private const string TEXT_BAR_STEIGERUNG_BBGRV_OST = "Veränderung der BBG Rentenversicherung (Ost)";

        /// <summary>
        /// TEXT_CHART_CAPTION, TEXT_QUELLE and TEXT_MASK_CAPTION end with a space that is part of
        /// the string their getters return.
        /// </summary>
        private const string TEXT_CHART_CAPTION = "Veränderung der Beitragsbemessungsgrenzen der Rentenversicherung ";
        private const string TEXT_QUELLE = "Quelle: Deutsche Rentenversicherung ";
        /// <summary>
        /// The two literals are joined at compile time into one constant. The space at the end of
        /// the first piece keeps the words apart.
        /// </summary>
        private const string HINWEIS = "Hinweis: Zukünftige Veränderungen der Beitragsbemessungsgrenzen der Rentenversicherung " + 
                                       "können von den Vergangenheitswerten zur Entwicklung der Beitragsbemessungsgrenzen abweichen.";
        private const string TEXT_MASK_CAPTION = "Veränderung der Beitragsbemessungsgrenzen in der Rentenversicherung ";

        /// <summary>
        /// The field initializers run before the constructor body, so the init methods can already
        /// reach these lists through the getters. readonly fixes only the reference, not the list
        /// contents.
        /// </summary>
        private readonly IListJN<BetragDatum> listSteigerungBBGRVWest = new ListJN<BetragDatum>();
        private readonly IListJN<BetragDatum> listSteigerungBBGRVOst = new ListJN<BetragDatum>();

        /// <summary>
        /// Each new instance builds and fills its own pair of lists, West first and then East.
        /// </summary>
        public DatenDetailInfoBBGGRV()
        {
            initListSteigerungBBGRVWest();
            initListSteigerungBBGRVOst();
        }

        /// <summary>
        /// Adds one entry per year from 2004 to 2019, sixteen in all, with the year as the second
        /// constructor argument. Every change here is a multiple of 600, and 2007 and 2011 carry 0.
        /// </summary>
        private void initListSteigerungBBGRVWest()
        {
            getListSteigerungBBGRVWest().add(new BetragDatum(600,  2004));
            getListSteigerungBBGRVWest().add(new BetragDatum(600,  2005));
            getListSteigerungBBGRVWest().add(new BetragDatum(600,  2006));
            getListSteigerungBBGRVWest().add(new BetragDatum(0,    2007));
            getListSteigerungBBGRVWest().add(new BetragDatum(600,  2008));
            getListSteigerungBBGRVWest().add(new BetragDatum(1200, 2009));
            getListSteigerungBBGRVWest().add(new BetragDatum(1200, 2010));
            getListSteigerungBBGRVWest().add(new BetragDatum(0,    2011));
            getListSteigerungBBGRVWest().add(new BetragDatum(1200, 2012));
            getListSteigerungBBGRVWest().add(new BetragDatum(2400, 2013));
            getListSteigerungBBGRVWest().add(new BetragDatum(1800, 2014));
            getListSteigerungBBGRVWest().add(new BetragDatum(1200, 2015));
            getListSteigerungBBGRVWest().add(new BetragDatum(1800, 2016));
            getListSteigerungBBGRVWest().add(new BetragDatum(1800, 2017));
            getListSteigerungBBGRVWest().add(new BetragDatum(1800, 2018));
            getListSteigerungBBGRVWest().add(new BetragDatum(2400, 2019));
        }

        /// <summary>
        /// Covers the same sixteen years as the West list, so the two line up year for year. This
        /// list holds zeros in 2006 and 2012 and a negative change of -600 in 2008, so consumers
        /// cannot assume positive values.
        /// </summary>
        private void initListSteigerungBBGRVOst()
        {
            getListSteigerungBBGRVOst().add(new BetragDatum(1200, 2004));
            getListSteigerungBBGRVOst().add(new BetragDatum(600,  2005));
            getListSteigerungBBGRVOst().add(new BetragDatum(0,    2006));
            getListSteigerungBBGRVOst().add(new BetragDatum(1800, 2007));
            getListSteigerungBBGRVOst().add(new BetragDatum(-600, 2008));
            getListSteigerungBBGRVOst().add(new BetragDatum(600,  2009));
            getListSteigerungBBGRVOst().add(new BetragDatum(1200, 2010));
            getListSteigerungBBGRVOst().add(new BetragDatum(1800, 2011));
            getListSteigerungBBGRVOst().add(new BetragDatum(0,    2012));
            getListSteigerungBBGRVOst().add(new BetragDatum(1200, 2013));
            getListSteigerungBBGRVOst().add(new BetragDatum(1200, 2014));
            getListSteigerungBBGRVOst().add(new BetragDatum(2400, 2015));
            getListSteigerungBBGRVOst().add(new BetragDatum(2400, 2016));
            getListSteigerungBBGRVOst().add(new BetragDatum(3600, 2017));
            getListSteigerungBBGRVOst().add(new BetragDatum(1200, 2018));
            getListSteigerungBBGRVOst().add(new BetragDatum(4200, 2019));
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

        public string getTextBarSteigerungBBGRVOst()
        {
            return TEXT_BAR_STEIGERUNG_BBGRV_OST;
        }

        public string getTextBarSteigerungBBGRVWest()
        {
            return TEXT_BAR_STEIGERUNG_BBGRV_WEST;
        }

        /// <summary>
        /// Returns the stored list itself, not a copy. A caller that adds entries through it
        /// changes what every later caller of this instance sees.
        /// </summary>
        public IListJN<BetragDatum> getListSteigerungBBGRVWest()
        {
            return listSteigerungBBGRVWest;
        }

        public IListJN<BetragDatum> getListSteigerungBBGRVOst()
        {
            return listSteigerungBBGRVOst;
        }

        public string getHinweis()
        {
            return HINWEIS;
        }
    }
}
