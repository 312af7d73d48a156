/*
 * Stores four figures of a capital reinvestment result: interest, reinvested capital, missing
 * capital and remaining capital. There is only the default constructor, so each value starts at
 * zero and is filled through its setter. Nothing links the four values; for example, missing and
 * remaining capital are not computed from each other.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputWiederanlageKapital
    {
        private decimal zins;
        private decimal wiederanlageKapital;
        private decimal fehlendesKapital;
        private decimal verbleibendesKapital;

        #region Getter & Setter
        public decimal getZins()
        {
            return zins;
        }

        public void setZins(decimal value)
        {
            zins = value;
        }

        public decimal getWiederanlageKapital()
        {
            return wiederanlageKapital;
        }

        public void setWiederanlageKapital(decimal value)
        {
            wiederanlageKapital = value;
        }

        public decimal getFehlendesKapital()
        {
            return fehlendesKapital;
        }

        public void setFehlendesKapital(decimal value)
        {
            fehlendesKapital = value;
        }

        public decimal getVerbleibendesKapital()
        {
            return verbleibendesKapital;
        }

        public void setVerbleibendesKapital(decimal value)
        {
            verbleibendesKapital = value;
        }

        #endregion
    }

}
