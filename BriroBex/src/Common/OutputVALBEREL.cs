namespace BriroBex.Common
{
    /// <summary>
    /// The figures the advisory program takes from a quote: regular premium, single premium and
    /// maturity value.
    /// </summary>
    public class OutputVALBEREL
    {
        private decimal regularPremium;
        private decimal singlePremium;
        private decimal maturityValue;

        public decimal getRegularPremium()
        {
            return regularPremium;
        }

        public void setRegularPremium(decimal value)
        {
            regularPremium = value;
        }

        public decimal getSinglePremium()
        {
            return singlePremium;
        }

        public void setSinglePremium(decimal value)
        {
            singlePremium = value;
        }

        public decimal getMaturityValue()
        {
            return maturityValue;
        }

        public void setMaturityValue(decimal value)
        {
            maturityValue = value;
        }
    }
}
