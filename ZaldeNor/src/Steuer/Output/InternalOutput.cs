/*
 * Carries intermediate results between steps of a tax calculation: four decimal amounts, two for
 * VI and two for PA, each with a plain getter and setter. Fields start at 0, so a getter called
 * before its setter returns 0. CalculatorAbgeltungsteuer writes both Summe values in
 * ermittleEinkuenfte and reads them in calculate.
 */
namespace ZaldeNor.Steuer.Output
{
    internal class InternalOutput
    {
        private decimal summeEinkuenfteVI;
        private decimal summeEinkuenftePA;
        private decimal kapitalVI;
        private decimal kapitalPA;

        public void setSummeEinkuenfteVI(decimal value)
        {
            this.summeEinkuenfteVI = value;
        }

        public decimal getSummeEinkuenfteVI()
        {
            return summeEinkuenfteVI;
        }

        public void setSummeEinkuenftePA(decimal value)
        {
            this.summeEinkuenftePA = value;
        }

        public decimal getSummeEinkuenftePA()
        {
            return summeEinkuenftePA;
        }
        public void setKapitalVI(decimal value)
        {
            this.kapitalVI = value;
        }

        public decimal getKapitalVI()
        {
            return kapitalVI;
        }

        public void setKapitalPA(decimal value)
        {
            this.kapitalPA = value;
        }

        public decimal getKapitalPA()
        {
            return kapitalPA;
        }
    }
}
