/*
 * Carries the result of a capital annuity calculation: a per-year list of KapitalverrentungJahr
 * entries, created in the constructor and handed out as the same live list, plus a dynamic payment
 * for the starting year that defaults to zero.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Calc_Financial.Types
{
    public class OutputKapitalverrentung
    {
        private readonly IListJN<KapitalverrentungJahr> alleJahre;
        private decimal jahresZahlungDynamischBeginnJahr;

        public OutputKapitalverrentung()
        {
            alleJahre = new ListJN<KapitalverrentungJahr>();
        }

        public IListJN<KapitalverrentungJahr> getAlleJahre()
        {
            return alleJahre;
        }

        public void setJahresZahlungDynamischBeginnJahr(decimal value)
        {
            jahresZahlungDynamischBeginnJahr = value;
        }

        public decimal getJahresZahlungDynamischBeginnJahr()
        {
            return jahresZahlungDynamischBeginnJahr;
        }
    }

}
