/*
 * Carries the result of an end-capital calculation for a payment series: a per-year list, plus
 * totals for final capital, sub-annual interest with and without a single-premium share, total
 * yield and total interest. Zinsrechner reads the year, capital value, interest and payment after
 * costs from each list entry to build its rows. The list is made in the constructor and its
 * reference never changes; the totals default to zero.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputEndKapitalwertEinerZahlungsreihe
    {
        private readonly IListJN<EndKapitalwertEinerZahlungsreihe> alleJahre;
        private decimal kapitalwertEndjahr;
        private decimal zinsUnterjaehrig;
        private decimal zinsUnterjaehrigMitAnteilEinmalbeitrag;
        private decimal summeErtrag;
        private decimal summeZinsen;

        public OutputEndKapitalwertEinerZahlungsreihe()
        {
            alleJahre = new ListJN<EndKapitalwertEinerZahlungsreihe>();
        }

        /// <summary>
        /// Returns the live list, so entries a caller adds become part of this result.
        /// </summary>
        public IListJN<EndKapitalwertEinerZahlungsreihe> getAlleJahre()
        {
            return alleJahre;
        }

        public void setKapitalwertEndjahr(decimal value)
        {
            kapitalwertEndjahr = value;
        }

        public decimal getKapitalwertEndjahr()
        {
            return kapitalwertEndjahr;
        }

        public void setZinsUnterjaehrig(decimal value)
        {
            zinsUnterjaehrig = value;
        }

        public decimal getZinsUnterjaehrig()
        {
            return zinsUnterjaehrig;
        }

        public void setZinsUnterjaehrigMitAnteilEinmalbeitrag(decimal value)
        {
            zinsUnterjaehrigMitAnteilEinmalbeitrag = value;
        }

        public decimal getZinsUnterjaehrigMitAnteilEinmalbeitrag()
        {
            return zinsUnterjaehrigMitAnteilEinmalbeitrag;
        }

        public void setSummeErtrag(decimal value)
        {
            summeErtrag = value;
        }

        public decimal getSummeErtrag()
        {
            return summeErtrag;
        }

        public void setSummeZinsen(decimal value)
        {
            summeZinsen = value;
        }

        public decimal getSummeZinsen()
        {
            return summeZinsen;
        }
    }

}
