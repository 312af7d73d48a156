/*
 * Carries the results of one calculation back to the caller: guaranteed and projected annuity,
 * guaranteed and projected lump-sum payout, product contribution, net cost, BU annuity and an
 * error text. Each value is a plain field behind a getter and setter, with no checks and no
 * derived values.
 */
namespace EvnoTo.Service.Output
{
    public class OutputBAVLeistung:IOutputBAVLeistung
    {
        /// <summary>
        /// Does nothing: every decimal starts at 0 and the error text at null. A result that was
        /// never set therefore reads the same as a computed 0.
        /// </summary>
        public OutputBAVLeistung()
        {
        }

        public decimal getGarantierteRente()
        {
            return garantierteRente;
        }

        public decimal getGarantierteKapitalauszahlung()
        {
            return garantierteKapitalauszahlung;
        }

        public decimal getRente()
        {
            return rente;
        }

        public decimal getKapitalauszahlung()
        {
            return kapitalauszahlung;
        }

        public void setGarantierteRente(decimal value)
        {
            garantierteRente = value;
        }

        public void setGarantierteKapitalauszahlung(decimal value)
        {
            garantierteKapitalauszahlung = value;
        }

        public void setRente(decimal value)
        {
            rente = value;
        }

        public void setKapitalauszahlung(decimal value)
        {
            kapitalauszahlung = value;
        }

        /// <summary>
        /// Until this is called, getErrorText returns null, not an empty string.
        /// </summary>
        public void setErrorText(string value)
        {
            errortext = value;
        }

        public string getErrorText()
        {
            return errortext;
        }

        public decimal getProduktbeitrag()
        {
            return produktbeitrag;
        }

        public void setProduktbeitrag(decimal value)
        {
            produktbeitrag = value;
        }
        public decimal getNettoaufwand()
        {
            return nettoaufwand;
        }

        public void setNettoaufwand(decimal value)
        {
            nettoaufwand = value;
        }
        public void setBURente(decimal value)
        {
            buRente = value;
        }
        public decimal getBURente()
        {
            return buRente;
        }

        private decimal garantierteRente;

        private decimal garantierteKapitalauszahlung;

        private decimal rente;

        private decimal kapitalauszahlung;

        private string errortext;

        decimal produktbeitrag;

        decimal nettoaufwand;

        decimal buRente;
    }
}
