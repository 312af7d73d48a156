/*
 * Carries the results of one pension calculation as six decimal values: illustrated, prognosed and
 * guaranteed capital, prognosed and guaranteed pension, and the contribution. It offers plain
 * getters and setters with no checks. ObvaraWebServiceConnector fills only the two capital values
 * and the contribution, so the guaranteed values and both pension values stay at 0 there.
 */
namespace Tool_Core.BRASANOR.Types
{
    public class KapitalWerte
    {
        private decimal illustriertesKapital;
        private decimal prognostiziertesKapital;
        private decimal garantiertesKapital;
        private decimal prognostizierteRente;
        private decimal garantierteRente;
        /// <summary>
        /// In the connector's results this is the contribution per year entry: either the input
        /// contribution or the first year's computed amount.
        /// </summary>
        private decimal beitrag;

        public decimal getIllustriertesKapital()
        {
            return illustriertesKapital;
        }

        public void setIllustriertesKapital(decimal value)
        {
            illustriertesKapital = value;
        }

        public decimal getPrognostiziertesKapital()
        {
            return prognostiziertesKapital;
        }

        public void setPrognostiziertesKapital(decimal value)
        {
            prognostiziertesKapital = value;
        }

        public decimal getGarantiertesKapital()
        {
            return garantiertesKapital;
        }


        public void setGarantiertesKapital(decimal value)
        {
            garantiertesKapital = value;
        }

        /// <summary>
        /// Neither pension value is set by ObvaraWebServiceConnector.
        /// </summary>
        public decimal getPrognostizierteRente()
        {
            return prognostizierteRente;
        }

        public void setPrognostizierteRente(decimal value)
        {
            prognostizierteRente = value;
        }

        public decimal getGarantierteRente()
        {
            return garantierteRente;
        }


        public void setGarantierteRente(decimal value)
        {
            garantierteRente = value;
        }

        public decimal getBeitrag()
        {
            return beitrag;
        }


        public void setBeitrag(decimal value)
        {
            beitrag = value;
        }
    }
}
