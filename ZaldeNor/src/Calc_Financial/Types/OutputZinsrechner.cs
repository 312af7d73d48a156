/*
 * Holds one year of the interest table built by Zinsrechner: the year, the capital at its start,
 * the end capital and the interest. Properties and get/set methods write the same fields, so both
 * access styles stay in step.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputZinsrechner
    {
        private int jahr;
        private decimal kapital;
        private decimal endkapital;
        private decimal zinsen;

        /// <summary>
        /// For every year after the first, Zinsrechner passes the previous year's end capital as
        /// kapital1, so a row's Kapital equals the Endkapital of the row before it; the values are
        /// not checked against each other here.
        /// </summary>
        public OutputZinsrechner(int jahr1, decimal kapital1, decimal endkapital1, decimal zinsen1)
        {
            jahr = jahr1;
            kapital = kapital1;
            endkapital = endkapital1;
            zinsen = zinsen1;
        }

        public int Jahr
        {
            get { return jahr; }
            set { jahr = value; }
        }

        public decimal Kapital
        {
            get { return kapital; }
            set { kapital = value; }
        }

        public decimal Endkapital
        {
            get { return endkapital; }
            set { endkapital = value; }
        }

        public decimal Zinsen
        {
            get { return zinsen; }
            set { zinsen = value; }
        }

        public void setJahr(int value)
        {
            jahr = value;
        }

        public int getJahr()
        {
            return jahr;
        }

        public void setKapital(decimal value)
        {
            kapital = value;
        }

        public decimal getKapital()
        {
            return kapital;
        }

        public void setEndkapital(decimal value)
        {
            endkapital = value;
        }

        public decimal getEndkapital()
        {
            return endkapital;
        }

        public void setZinsen(decimal value)
        {
            zinsen = value;
        }

        public decimal getZinsen()
        {
            return zinsen;
        }
    }
}
