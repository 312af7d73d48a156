/*
 * Output contract for a BAV benefit calculation. It carries the guaranteed and projected pension,
 * the guaranteed and projected capital payout, the product contribution, net cost, BU pension and
 * an error text, each as a get/set pair.
 */
using SyraNor.Quotes.QuariNia;

namespace EvnoTo.Service.Output
{
	public interface IOutputBAVLeistung
	{

        decimal getGarantierteRente();

        decimal getGarantierteKapitalauszahlung();

        decimal getRente();

        decimal getKapitalauszahlung();

        void setGarantierteRente(decimal value);

        void setGarantierteKapitalauszahlung(decimal value);

        void setRente(decimal value);

        void setKapitalauszahlung(decimal value);
        
        void setErrorText(string value);

        string getErrorText();

        decimal getProduktbeitrag();

        void setProduktbeitrag(decimal value);

        decimal getNettoaufwand();

        void setNettoaufwand(decimal value);

		void setBURente(decimal value);

		decimal getBURente();
    }
}
