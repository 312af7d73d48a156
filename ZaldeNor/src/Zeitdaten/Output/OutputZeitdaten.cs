/*
 * Holds the timing figures of one savings phase in private fields, one date and five counts. Each
 * field has a setter that only assigns it and a getter that only returns it. Nothing is derived,
 * rounded or checked here, so any agreement between the values depends on whoever sets them.
 */
using EvraRia.Util;

namespace ZaldeNor.Zeitdaten.Output
{
    /// <summary>
    /// Plain holder for the timing of a savings phase, filled by CalculatorZeitdaten.
    /// </summary>
    public class OutputZeitdaten : IOutputZeitdaten
    {
        private DateTimeJN startdatumAnsparphaseEndjahr;
        /// <summary>
        /// The int fields start at zero, so a getter called before its setter returns 0, which
        /// cannot be told apart from a real zero count.
        /// </summary>
        private int anzahlJahreAnsparphase;
        private int anzahlZahlungenEndjahr;
        private int anzahlGanzeJahreAnsparphase;
        private int erstesVollesJahreAnsparphase;
        private int anzahlZahlungenStartjahr;

        /// <summary>
        /// No setter checks its argument or touches another field. Values are kept exactly as
        /// given, and a second call overwrites the first, so setters may be called in any order.
        /// </summary>
        public void setStartdatumAnsparphaseEndjahr(DateTimeJN startdatumAnsparphaseEndjahr1)
        {
            startdatumAnsparphaseEndjahr = startdatumAnsparphaseEndjahr1;
        }

        public DateTimeJN getStartdatumAnsparphaseEndjahr()
        {
            return startdatumAnsparphaseEndjahr;
        }

        public void setAnzahlJahreAnsparphase(int anzahlJahreAnsparphase1)
        {
            anzahlJahreAnsparphase = anzahlJahreAnsparphase1;
        }

        public int getAnzahlJahreAnsparphase()
        {
            return anzahlJahreAnsparphase;
        }

        public void setAnzahlZahlungenEndjahr(int anzahlZahlungenEndjahr1)
        {
            anzahlZahlungenEndjahr = anzahlZahlungenEndjahr1;
        }

        public int getAnzahlZahlungenEndjahr()
        {
            return anzahlZahlungenEndjahr;
        }

        public void setAnzahlGanzeJahreAnsparphase(int anzahlGanzeJahreAnsparphase1)
        {
            anzahlGanzeJahreAnsparphase = anzahlGanzeJahreAnsparphase1;
        }

        public int getAnzahlGanzeJahreAnsparphase()
        {
            return anzahlGanzeJahreAnsparphase;
        }

        public void setErstesVollesJahreAnsparphase(int erstesVollesJahreAnsparphase1)
        {
            erstesVollesJahreAnsparphase = erstesVollesJahreAnsparphase1;
        }

        public int getErstesVollesJahreAnsparphase()
        {
            return erstesVollesJahreAnsparphase;
        }

        public void setAnzahlZahlungenStartjahr(int anzahlZahlungenStartjahr1)
        {
            anzahlZahlungenStartjahr = anzahlZahlungenStartjahr1;
        }

        public int getAnzahlZahlungenStartjahr()
        {
            return anzahlZahlungenStartjahr;
        }
    }
}
