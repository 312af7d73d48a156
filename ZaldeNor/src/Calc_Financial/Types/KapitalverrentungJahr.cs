/*
 * Holds one year of a capital annuity schedule: the year, a static annual payment, remaining
 * capital, interest, capital consumption and a dynamic annual payment. OutputKapitalverrentung
 * collects these per year, and Darlehenrechner reads the year, interest, capital consumption and
 * remaining capital from each entry to build its loan rows. All values are plain fields with no
 * checks or derived totals.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class KapitalverrentungJahr
    {
        private int jahr;
        private decimal jahresZahlungStatisch;
        private decimal restKapitalwertStatisch;
        private decimal jahresZinsenStatisch;
        private decimal kapitalverzehrStatisch;
        private decimal jahresZahlungDynamisch;

        /// <summary>
        /// Leaves every value at zero until the setters fill it in.
        /// </summary>
        public KapitalverrentungJahr()
        {

        }

        /// <summary>
        /// Takes remaining capital before interest and capital consumption, so positional calls
        /// must keep this order; nothing here checks that the payment equals interest plus
        /// consumption.
        /// </summary>
        public KapitalverrentungJahr(int jahr, decimal jahresZahlungStatisch, decimal restKapitalwertStatisch, decimal jahresZinsenStatisch, decimal kapitalverzehrStatisch, decimal jahresZahlungDynamisch)
        {
            this.jahr = jahr;
            this.jahresZahlungStatisch = jahresZahlungStatisch;
            this.restKapitalwertStatisch = restKapitalwertStatisch;
            this.jahresZinsenStatisch = jahresZinsenStatisch;
            this.kapitalverzehrStatisch = kapitalverzehrStatisch;
            this.jahresZahlungDynamisch = jahresZahlungDynamisch;
        }

        public void setJahr(int value)
        {
            jahr = value;
        }

        public int getJahr()
        {
            return jahr;
        }

        public void setJahresZahlungStatisch(decimal value)
        {
            jahresZahlungStatisch = value;
        }

        public decimal getJahresZahlungStatisch()
        {
            return jahresZahlungStatisch;
        }

        public void setRestKapitalwertStatisch(decimal value)
        {
            restKapitalwertStatisch = value;
        }

        public decimal getRestKapitalwertStatisch()
        {
            return restKapitalwertStatisch;
        }

        public void setJahresZinsenStatisch(decimal value)
        {
            jahresZinsenStatisch = value;
        }

        public decimal getJahresZinsenStatisch()
        {
            return jahresZinsenStatisch;
        }

        public void setKapitalverzehrStatisch(decimal value)
        {
            kapitalverzehrStatisch = value;
        }

        public decimal getKapitalverzehrStatisch()
        {
            return kapitalverzehrStatisch;
        }

        public void setJahresZahlungDynamisch(decimal value)
        {
            jahresZahlungDynamisch = value;
        }

        public decimal getJahresZahlungDynamisch()
        {
            return jahresZahlungDynamisch;
        }
    }

}
