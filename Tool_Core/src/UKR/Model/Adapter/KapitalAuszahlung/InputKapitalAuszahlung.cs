/*
 * Input for KapitalAuszahlungService holding the customer, the calculation year and the capital
 * amount, each set once in the constructor and read through getters.
 */
using Common_Core.Model.Kundendaten;

namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung
{
    public class InputKapitalAuszahlung : IInputKapitalAuszahlung
    {
        private readonly Kunde kunde;
        private readonly int year;
        /// <summary>
        /// The full capital; the service derives from it both a 120th share for social insurance
        /// and a fifth for tax.
        /// </summary>
        private readonly decimal kapital;
        public InputKapitalAuszahlung(Kunde kunde, int year, decimal kapital)
        {
            this.kunde = kunde;
            this.year = year;
            this.kapital = kapital;
        }

        public Kunde getKunde()
        {
            return kunde;
        }

        public int getYear()
        {
            return year;
        }

        public decimal getKapital()
        {
            return kapital;
        }
    }
}
