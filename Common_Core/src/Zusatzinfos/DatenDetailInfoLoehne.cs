/*
 * Holds the data and texts for an info chart of yearly changes in gross wages per employee. It
 * keeps one series of yearly rates and one flat series at their average, and each entry pairs a
 * rate with a year. The constructor fills both lists once. The caption, source and note texts are
 * fixed constants, and callers read everything through the getters.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Zusatzinfos
{
    public class DatenDetailInfoLoehne
    {
        #region Konstanten

        /// <summary>
        /// These are the labels for the two chart lines, returned by getTextLineVeraenderung and
        /// getTextLineDurchschnitt.
        /// </summary>
        private const string TEXT_LINE_VERAENDERUNG = "Veränderung zum Vorjahr";
        private const string TEXT_LINE_DURCHSCHNITT = "Durchschnittliche Veränderung";
        private const string TEXT_CHART_CAPTION = "Veränderung der Bruttolöhne und -gehälter je Arbeitnehmer zum Vorjahr";
        private const string TEXT_QUELLE = "Quelle: Statistisches Bundesamt";
        private const string TEXT_MASK_CAPTION = "Entwicklung der Gehaltssteigerung der Arbeitnehmer in Deutschland";
        private const string TEXT_HINWEISSATZ = "Zukünftige Veränderungen der Bruttolöhne und -gehälter können von den Vergangenheitswerten zur Bruttolohn- und Bruttogehaltsentwicklung abweichen.";
        #endregion
        #region Membervariable

        /// <summary>
        /// Readonly fixes only the list reference; getListVeraenderung returns this same list, so
        /// entries a caller adds or removes change what every later reader of this instance sees.
        /// </summary>
        private readonly IListJN<BetragDatum> listVeraenderung = new ListJN<BetragDatum>();
        /// <summary>
        /// This list is shared in the same way; it carries the average line and must cover the same
        /// years as the yearly series so that the two lines align.
        /// </summary>
        private readonly IListJN<BetragDatum> listDurchschnitt = new ListJN<BetragDatum>();

        #endregion

        #region Konstruktor

        public DatenDetailInfoLoehne()
        {
            // Both calls fill lists that the field initializers create before the constructor body
            // runs, so their order does not matter.
            initListVeraenderung();
            initListDurchschnitt();
        }

        private void initListVeraenderung()
        {
            // Rates are decimal fractions, so 0.030M is a 3.0 % change; entries go in ascending
            // year order from 1995 to 2017, 23 in all.
            getListVeraenderung().add(new BetragDatum(0.030M, 1995));
            getListVeraenderung().add(new BetragDatum(0.012M, 1996));
            getListVeraenderung().add(new BetragDatum(0.000M, 1997));
            getListVeraenderung().add(new BetragDatum(0.008M, 1998));
            getListVeraenderung().add(new BetragDatum(0.013M, 1999));
            getListVeraenderung().add(new BetragDatum(0.014M, 2000));
            getListVeraenderung().add(new BetragDatum(0.019M, 2001));
            getListVeraenderung().add(new BetragDatum(0.015M, 2002));
            getListVeraenderung().add(new BetragDatum(0.011M, 2003));
            getListVeraenderung().add(new BetragDatum(0.005M, 2004));  
            getListVeraenderung().add(new BetragDatum(0.003M, 2005));
            getListVeraenderung().add(new BetragDatum(0.008M, 2006));
            getListVeraenderung().add(new BetragDatum(0.015M, 2007));
            getListVeraenderung().add(new BetragDatum(0.031M, 2008));
            getListVeraenderung().add(new BetragDatum(0.001M, 2009));
            getListVeraenderung().add(new BetragDatum(0.027M, 2010));
            getListVeraenderung().add(new BetragDatum(0.033M, 2011));
            getListVeraenderung().add(new BetragDatum(0.025M, 2012));
            getListVeraenderung().add(new BetragDatum(0.014M, 2013));
            getListVeraenderung().add(new BetragDatum(0.026M, 2014));    
            getListVeraenderung().add(new BetragDatum(0.027M, 2015));
            getListVeraenderung().add(new BetragDatum(0.023M, 2016));
            // A new year goes after this line, and it also needs a matching entry and a recomputed
            // value in initListDurchschnitt.
            getListVeraenderung().add(new BetragDatum(0.025M, 2017));
        }

        private void initListDurchschnitt()
        {
            // 0.01674 is the arithmetic mean of the 23 yearly rates: they sum to 0.385, and 0.385
            // / 23 = 0.016739…, rounded to five places. It is repeated for every year so the chart
            // draws a horizontal line.
            getListDurchschnitt().add(new BetragDatum(0.01674M, 1995));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 1996));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 1997));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 1998));  
            getListDurchschnitt().add(new BetragDatum(0.01674M, 1999));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2000));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2001));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2002));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2003));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2004));  
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2005));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2006));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2007));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2008));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2009));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2010));  
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2011));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2012));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2013));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2014));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2015));
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2016));
            // The last year here must match the last entry of the yearly series.
            getListDurchschnitt().add(new BetragDatum(0.01674M, 2017));
        }

        #endregion

        #region getter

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

        public string getTextLineDurchschnitt()
        {
            return TEXT_LINE_DURCHSCHNITT;
        }

        public string getTextLineVeraenderung()
        {
            return TEXT_LINE_VERAENDERUNG;
        }

        /// <summary>
        /// Returns the live list, not a copy.
        /// </summary>
        public IListJN<BetragDatum> getListVeraenderung()
        {
            return listVeraenderung;
        }

        public IListJN<BetragDatum> getListDurchschnitt()
        {
            return listDurchschnitt;
        }

        public string getTextHinweissatz()
        {
            return TEXT_HINWEISSATZ;
        }

        #endregion
    }
}
