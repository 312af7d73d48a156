/*
 * Supplies two parallel series for a chart comparing inflation with statutory pension growth
 * (West): cumulative inflation and cumulative pension increase for each year from 2002 to 2017,
 * plus fixed captions and hint texts. The constructor fills both lists, each with 16 entries for
 * the same years in ascending order. Both series start at 0 for 2002, so every later value is the
 * total change since that base year.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoEntwicklungInflationRentensteigerung
    {
        private const string TEXT_RENTENVERSICHERUNG = "kumulierte Steigerung der gesetzlichen Rente West";
        private const string TEXT_INFLATION = "kumulierte Steigerung der Inflation";
        private const string TEXT_CHART_CAPTION = "Veränderung von Inflation und Rentensteigerung";
        private const string TEXT_QUELLE = "Hinweis: Zukünftige Veränderungen der Inflationsrate und der Rentensteigerung können von den Vergangenheitswerten zur Inflations- und Rentenentwicklung abweichen.";
        private const string TEXT_MASK_CAPTION = "Veränderung von Inflation und Rentensteigerung";
        private const string TEXT_X_AXES = "Anzahl der Jahre";

        /// <summary>
        /// Each BetragDatum pairs a cumulative fraction with its year.
        /// </summary>
        private readonly IListJN<BetragDatum> listInflation = new ListJN<BetragDatum>();
        private readonly IListJN<BetragDatum> listRentensteigerung = new ListJN<BetragDatum>();

        public DatenDetailInfoEntwicklungInflationRentensteigerung()
        {
            initListInflation();
            initListRentensteigerung();
        }

        /// <summary>
        /// The values rise year by year because each one includes all earlier years.
        /// </summary>
        private void initListInflation()
        {
            listInflation.add(new BetragDatum(0.0M, 2002));
            listInflation.add(new BetragDatum(0.0113M, 2003));
            listInflation.add(new BetragDatum(0.0271M, 2004));
            listInflation.add(new BetragDatum(0.0440M, 2005));
            listInflation.add(new BetragDatum(0.0598M, 2006));
            listInflation.add(new BetragDatum(0.0847M, 2007));
            listInflation.add(new BetragDatum(0.1129M, 2008));
            listInflation.add(new BetragDatum(0.1163M, 2009));
            listInflation.add(new BetragDatum(0.1287M, 2010));
            listInflation.add(new BetragDatum(0.1524M, 2011));
            listInflation.add(new BetragDatum(0.1749M, 2012));
            listInflation.add(new BetragDatum(0.1930M, 2013));
            listInflation.add(new BetragDatum(0.2032M, 2014));
            listInflation.add(new BetragDatum(0.2065M, 2015));
            listInflation.add(new BetragDatum(0.2122M, 2016));
            listInflation.add(new BetragDatum(0.2336M, 2017));
        }

        /// <summary>
        /// The values compound the yearly West adjustments of DatenDetailInfoEntwicklungGRV. For
        /// example, 2007 is (1 + 0.0104) × (1 + 0.0054) − 1 = 0.01586, which rounds to 0.0159. The
        /// years with a zero adjustment repeat the value of the year before. The series ends in
        /// 2017, a year before that table.
        /// </summary>
        private void initListRentensteigerung()
        {
            listRentensteigerung.add(new BetragDatum(0.0M, 2002));
            listRentensteigerung.add(new BetragDatum(0.0104M, 2003));
            listRentensteigerung.add(new BetragDatum(0.0104M, 2004));
            listRentensteigerung.add(new BetragDatum(0.0104M, 2005));
            listRentensteigerung.add(new BetragDatum(0.0104M, 2006));
            listRentensteigerung.add(new BetragDatum(0.0159M, 2007));
            listRentensteigerung.add(new BetragDatum(0.0271M, 2008));
            listRentensteigerung.add(new BetragDatum(0.0518M, 2009));
            listRentensteigerung.add(new BetragDatum(0.0518M, 2010));
            listRentensteigerung.add(new BetragDatum(0.0623M, 2011));
            listRentensteigerung.add(new BetragDatum(0.0855M, 2012));
            listRentensteigerung.add(new BetragDatum(0.0882M, 2013));
            listRentensteigerung.add(new BetragDatum(0.1063M, 2014));
            listRentensteigerung.add(new BetragDatum(0.1295M, 2015));
            listRentensteigerung.add(new BetragDatum(0.1775M, 2016));
            listRentensteigerung.add(new BetragDatum(0.1999M, 2017));
        }

        /// <summary>
        /// Returns the list itself, not a copy; a change made by a caller is seen by every later
        /// reader.
        /// </summary>
        public IListJN<BetragDatum> getListInflation()
        {
            return listInflation;
        }

        /// <summary>
        /// Also returns the field itself, with the same years as the inflation list.
        /// </summary>
        public IListJN<BetragDatum> getListRentensteigerung()
        {
            return listRentensteigerung;
        }

        public string getTextRentenversicherung()
        {
            return TEXT_RENTENVERSICHERUNG;
        }

        public string getTextInflation()
        {
            return TEXT_INFLATION;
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

        /// <summary>
        /// Label for the x-axis, which counts years rather than naming calendar years.
        /// </summary>
        public string getTextXAxes()
        {
            return TEXT_X_AXES;
        }
    }
}
