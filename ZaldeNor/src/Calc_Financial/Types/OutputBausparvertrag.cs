/*
 * Collects the results of a building-savings calculation: a per-year list of own capital during
 * saving, its value in the final saving year, the contract sum, the loan, the closing fee, the
 * allocation quota and interest after costs. The list is created once with the object and only
 * exposed, so it is filled by adding to the returned list. The scalar values stay zero until their
 * setters run.
 */
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputBausparvertrag
    {
        /// <summary>
        /// Readonly fixes only the reference: anyone holding the list from the getter can add or
        /// remove entries, and there is no setter to replace it.
        /// </summary>
        private readonly IListJN<BetragDatum> eigenKapitalwertAnsparjahrAlleJahre = new EvraRia.Collection.ListJN<BetragDatum>();
        private decimal eigenKapitalwertAnsparEndjahr;
        private decimal bausparsumme;
        private decimal bauspardarlehen;
        private decimal bausparabschlussgebuehr;
        private decimal zuteilungsQuote;
        private decimal bausparzinsenNachKosten;

        /// <summary>
        /// Returns the live list rather than a copy, so changes made through it show up in this
        /// result.
        /// </summary>
        public IListJN<BetragDatum> getEigenKapitalwertAnsparjahrAlleJahre()
        {
            return eigenKapitalwertAnsparjahrAlleJahre;
        }

        public void setEigenKapitalwertAnsparEndjahr(decimal value)
        {
            eigenKapitalwertAnsparEndjahr = value;
        }

        public decimal getEigenKapitalwertAnsparEndjahr()
        {
            return eigenKapitalwertAnsparEndjahr;
        }

        public void setBausparsumme(decimal value)
        {
            bausparsumme = value;
        }

        public decimal getBausparsumme()
        {
            return bausparsumme;
        }

        public void setBauspardarlehen(decimal value)
        {
            bauspardarlehen = value;
        }

        public decimal getBauspardarlehen()
        {
            return bauspardarlehen;
        }

        public void setBausparabschlussgebuehr(decimal value)
        {
            bausparabschlussgebuehr = value;
        }

        public decimal getBausparabschlussgebuehr()
        {
            return bausparabschlussgebuehr;
        }

        public void setZuteilungsQuote(decimal value)
        {
            zuteilungsQuote = value;
        }

        public decimal getZuteilungsQuote()
        {
            return zuteilungsQuote;
        }

        public void setBausparzinsenNachKosten(decimal value)
        {
            bausparzinsenNachKosten = value;
        }

        public decimal getBausparzinsenNachKosten()
        {
            return bausparzinsenNachKosten;
        }

    }
}
