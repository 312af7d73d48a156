/*
 * Holds one year of a loan repayment table: year, interest, repayment, remaining book value and
 * annuity. Darlehenrechner creates one per year and fills the annuity as interest plus repayment.
 * Each value is reachable both through a property and through get/set methods that write the same
 * field, so either style sees the other's changes.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputDarlehensrechner
    {
        private int jahr;
        private decimal zinsen;
        private decimal tilgung;
        private decimal restbuchwert;
        private decimal annuitaet;

        /// <summary>
        /// The annuity is stored, not computed, so changing Zinsen or Tilgung later leaves it at
        /// its old value.
        /// </summary>
        public OutputDarlehensrechner(int jahr1, decimal zinsen1, decimal tilgung1, decimal restbuchwert1, decimal annuitaet1)
        {
            jahr = jahr1;
            zinsen = zinsen1;
            tilgung = tilgung1;
            restbuchwert = restbuchwert1;
            annuitaet = annuitaet1;
        }

        /// <summary>
        /// The annuity has only this property, with no get/set method pair.
        /// </summary>
        public decimal Annuitaet
        {
            get { return annuitaet; }
            set { annuitaet = value; }
        }

        public int Jahr
        {
            get { return jahr; }
            set { jahr = value; }
        }

        public decimal Zinsen
        {
            get { return zinsen; }
            set { zinsen = value; }
        }

        public decimal Tilgung
        {
            get { return tilgung; }
            set { tilgung = value; }
        }

        public decimal Restbuchwert
        {
            get { return restbuchwert; }
            set { restbuchwert = value; }
        }

        public void setJahr(int value)
        {
            jahr = value;
        }

        public int getJahr()
        {
            return jahr;
        }

        public void setRestbuchwert(decimal value)
        {
            restbuchwert = value;
        }

        public decimal getRestbuchwert()
        {
            return restbuchwert;
        }

        public void setTilgung(decimal value)
        {
            tilgung = value;
        }

        public decimal getTilgung()
        {
            return tilgung;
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
