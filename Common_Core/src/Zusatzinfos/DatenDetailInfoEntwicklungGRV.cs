/*
 * Supplies a table of yearly statutory pension adjustments, West and East, for 2003 to 2018,
 * together with the averages of both series and fixed texts for a chart and input mask. The
 * constructor fills the table and then computes the averages, so both are ready as soon as the
 * object exists. getGRVWestOst hands out the table itself, and getTextDurchschnitt formats the
 * stored averages.
 */
using System;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoEntwicklungGRV
    {
        private const string TEXT_LINE_ENTWICKLUNG_GRV = "Anpassung der gesetzlichen Rente";
        private const string TEXT_LINE_DURCHSCHNITT_ENTWICKLUNG_GRV = "Durchschnittliche Anpassung der gesetzlichen Rente";
        private const string TEXT_CHART_CAPTION = "Anpassung der gesetzlichen Rente";
        private const string TEXT_QUELLE = "Statistisches Bundesamt";
        private const string TEXT_HINWEIS = "Zukünftige Veränderungen der Rentensteigerung können von den Vergangenheitswerten der Rentenentwicklung abweichen.";
        private const string TEXT_MASK_CAPTION = "Anpassung der gesetzlichen Rente";
        /// <summary>
        /// West average as key, East average as value; set only by calculateDurchschnitt.
        /// </summary>
        private KeyValuePairJN<decimal, decimal> durchschnitt;
        /// <summary>
        /// Each entry maps a year to a pair of West rate (key) and East rate (value), stored as
        /// decimal fractions.
        /// </summary>
        private readonly IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGRVWestOst = new ListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>>();

        public DatenDetailInfoEntwicklungGRV()
        {
            initListGRV();
        }

        /// <summary>
        /// The 16 years are added in ascending order before calculateDurchschnitt runs, because the
        /// averages include only the entries present at that point.
        /// </summary>
        private void initListGRV()
        {
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2003, new KeyValuePairJN<decimal, decimal>(0.0104M, 0.0119M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2004, new KeyValuePairJN<decimal, decimal>(0.00M, 0.00M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2005, new KeyValuePairJN<decimal, decimal>(0.00M, 0.00M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2006, new KeyValuePairJN<decimal, decimal>(0.00M, 0.00M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2007, new KeyValuePairJN<decimal, decimal>(0.0054M, 0.0052M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2008, new KeyValuePairJN<decimal, decimal>(0.011M, 0.0108M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2009, new KeyValuePairJN<decimal, decimal>(0.0241M, 0.0338M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2010, new KeyValuePairJN<decimal, decimal>(0.00M, 0.00M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2011, new KeyValuePairJN<decimal, decimal>(0.0099M, 0.0099M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2012, new KeyValuePairJN<decimal, decimal>(0.0218M, 0.0226M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2013, new KeyValuePairJN<decimal, decimal>(0.0025M, 0.0329M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2014, new KeyValuePairJN<decimal, decimal>(0.0167M, 0.0253M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2015, new KeyValuePairJN<decimal, decimal>(0.021M, 0.025M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2016, new KeyValuePairJN<decimal, decimal>(0.0425M, 0.0595M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2017, new KeyValuePairJN<decimal, decimal>(0.019M, 0.0359M)));
            listGRVWestOst.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2018, new KeyValuePairJN<decimal, decimal>(0.0322M, 0.0337M)));
            calculateDurchschnitt();
        }

        /// <summary>
        /// Returns the field itself, so entries a caller adds are included by a later call to
        /// calculateDurchschnitt.
        /// </summary>
        public IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> getGRVWestOst()
        {
            return listGRVWestOst;
        }

        public KeyValuePairJN<decimal, decimal> getDurchschnitt()
        {
            return durchschnitt;
        }

        /// <summary>
        /// Adds up the West keys and East values of all entries and divides each sum by the entry
        /// count, giving a plain arithmetic mean. The West sum of the 16 entries is 0.2165, so the
        /// West average is 0.2165 / 16 = 0.01353125. The result replaces durchschnitt; on an empty
        /// list decimal.Divide throws DivideByZeroException.
        /// </summary>
        public void calculateDurchschnitt()
        {
            decimal gesamtWest = 0;
            decimal gesamtOst = 0;
            int anzahlEintraege = 0;
            foreach (var kvPair in listGRVWestOst)
            {
                var values = kvPair.getValue();
                gesamtWest = gesamtWest + values.getKey();
                gesamtOst = gesamtOst + values.getValue();
                anzahlEintraege++;
            }
            // individual holds the West average and collective holds the East average.
            var individual = decimal.Divide(gesamtWest, anzahlEintraege);
            var collective = decimal.Divide(gesamtOst, anzahlEintraege);
            durchschnitt = new KeyValuePairJN<decimal, decimal>(individual, collective);
        }

        public String getTextLineEntwicklungGRV()
        {
            return TEXT_LINE_ENTWICKLUNG_GRV;
        }

        public String getTextLineDurchschnittEntwicklungGRV()
        {
            return TEXT_LINE_DURCHSCHNITT_ENTWICKLUNG_GRV;
        }

        public String getTextMaskCaption()
        {
            return TEXT_MASK_CAPTION;
        }

        public String getTextQuelle()
        {
            return TEXT_QUELLE;
        }

        public String getTextChartCaption()
        {
            return TEXT_CHART_CAPTION;
        }

        public String getTextHinweis()
        {
            return TEXT_HINWEIS;
        }

        /// <summary>
        /// Builds two lines separated by "\n", West first and then East, each rate formatted by
        /// FormatJN.ProzentWert. It shows durchschnitt as last computed.
        /// </summary>
        public string getTextDurchschnitt()
        {
            return "Durchschnittliche Rentenerhöhung West-Bundesländer: " + FormatJN.ProzentWert(durchschnitt.getKey())
                + " pro Jahr" + "\n" + "Durchschnittliche Rentenerhöhung Ost-Bundesländer: "
                    + FormatJN.ProzentWert(durchschnitt.getValue()) + " pro Jahr";
        }
    }
}
