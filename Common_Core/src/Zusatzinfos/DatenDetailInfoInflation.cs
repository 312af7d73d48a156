/*
 * Supplies two fixed yearly series for an inflation chart covering 1995 to 2018: the yearly values
 * and an average line. It also holds the two line labels, the captions, the source and a note
 * text. The constructor fills listInflation first and listDurchschnitt second. Neither list is
 * computed from the other at run time, so both must be edited together when a year is added.
 * Getters return the stored constants and the list instances themselves, so callers of one
 * instance share the same data.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoInflation
    {
        /// <summary>
        /// Labels for the two lines: TEXT_LINE_INFLATION goes with getListInflation and
        /// TEXT_LINE_DURCHSCHNITT with getListDurchschnitt.
        /// </summary>
        private const string TEXT_LINE_INFLATION = "Inflation";
        private const string TEXT_LINE_DURCHSCHNITT = "Durchschnittliche Inflation";

        private const string TEXT_CHART_CAPTION = "Entwicklung der Inflation in der Bundesrepublik Deutschland seit 1995";
        private const string TEXT_QUELLE = "Quelle: Statistisches Bundesamt";

        private const string TEXT_MASK_CAPTION = "Entwicklung der Inflation";

        /// <summary>
        /// Concatenated at compile time into one constant. The space at the end of the first
        /// literal separates the two halves.
        /// </summary>
        private const string TEXT_ENTWICKLUNG = "Zukünftige Inflationswerte können von den Vergangenheitswerten " +
                                                "zur Inflation abweichen.";

        private readonly IListJN<KeyValuePairJN<int,decimal>> listInflation = new ListJN<KeyValuePairJN<int, decimal>>();
        /// <summary>
        /// Declared with the concrete ListJN type, unlike listInflation, but getListDurchschnitt
        /// still exposes it as IListJN, so callers see the same interface for both series.
        /// </summary>
        private readonly ListJN<KeyValuePairJN<int, decimal>> listDurchschnitt = new ListJN<KeyValuePairJN<int, decimal>>();

        /// <summary>
        /// Both lists already exist from their field initializers when this body runs, so the init
        /// methods can add through the getters.
        /// </summary>
        public DatenDetailInfoInflation()
        {
            initListInflation();
            initListDurchschnitt();
        }

        /// <summary>
        /// Adds 24 consecutive years, 1995 to 2018, as int year keys with decimal values such as
        /// 0.018M. The 2018 value 0.0194M carries four decimal places where the others carry at
        /// most three. The smallest value, 0.003, appears in 2009 and 2015.
        /// </summary>
        private void initListInflation()
        {
            getListInflation().add(new KeyValuePairJN<int, decimal>(1995, 0.018M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(1996, 0.014M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(1997, 0.02M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(1998, 0.01M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(1999, 0.006M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2000, 0.014M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2001, 0.02M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2002, 0.014M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2003, 0.011M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2004, 0.016M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2005, 0.016M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2006, 0.015M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2007, 0.023M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2008, 0.026M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2009, 0.003M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2010, 0.011M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2011, 0.021M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2012, 0.02M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2013, 0.015M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2014, 0.009M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2015, 0.003M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2016, 0.005M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2017, 0.018M));
            getListInflation().add(new KeyValuePairJN<int, decimal>(2018, 0.0194M));
            
        }

        /// <summary>
        /// Holds the same value for every year from 1995 to 2017 and a different one for 2018. The
        /// values match the mean of the inflation list rounded to four places. The 23 values from
        /// 1995 to 2017 sum to 0.328, and 0.328 / 23 ≈ 0.01426 gives 0.0143. Adding 2018's 0.0194
        /// gives 0.3474 / 24 ≈ 0.01448, hence 0.0145 for that year only. A new year in
        /// listInflation therefore needs this average recomputed and entered by hand.
        /// </summary>
        private void initListDurchschnitt()
        {
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(1995, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(1996, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(1997, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(1998, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(1999, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2000, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2001, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2002, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2003, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2004, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2005, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2006, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2007, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2008, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2009, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2010, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2011, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2012, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2013, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2014, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2015, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2016, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2017, 0.0143M));
            getListDurchschnitt().add(new KeyValuePairJN<int, decimal>(2018, 0.0145M));
        }

        public string getTextMaskCaption()
        {
            return TEXT_MASK_CAPTION;
        }

        public string getTextEntwicklung()
        {
            return TEXT_ENTWICKLUNG;
        }

        public string getTextQuelle()
        {
            return TEXT_QUELLE;
        }

        public string getTextChartCaption()
        {
            return TEXT_CHART_CAPTION;
        }

        public string getTextLineDurchschnitt()
        {
            return TEXT_LINE_DURCHSCHNITT;
        }

        public string getTextLineInflation()
        {
            return TEXT_LINE_INFLATION;
        }

        /// <summary>
        /// Returns the stored list itself. Changes made through it are seen by every later caller
        /// of this instance.
        /// </summary>
        public IListJN<KeyValuePairJN<int, decimal>> getListInflation()
        {
            return listInflation;
        }

        /// <summary>
        /// Returns the same ListJN instance that initListDurchschnitt filled, typed as the
        /// interface.
        /// </summary>
        public IListJN<KeyValuePairJN<int, decimal>> getListDurchschnitt()
        {
            return listDurchschnitt;
        }
    }
}
