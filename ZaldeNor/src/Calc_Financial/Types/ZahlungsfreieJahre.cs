/*
 * Wraps a single year number marked as free of payments; the parameterised constructor stores it
 * through the setter, and the default one leaves it at zero.
 */
namespace ZaldeNor.Calc_Financial.Types
{
    public class ZahlungsfreieJahre
    {
        private int jahrZahlungsfrei;

        public ZahlungsfreieJahre()
        {

        }

        public ZahlungsfreieJahre(int jahrZahlungsfrei)
        {
            setJahrZahlungsfrei(jahrZahlungsfrei);
        }

        public void setJahrZahlungsfrei(int value)
        {
            jahrZahlungsfrei = value;
        }

        public int getJahrZahlungsfrei()
        {
            return jahrZahlungsfrei;
        }
    }
}
