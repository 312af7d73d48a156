using Common_Base_Calc.Types;
using Common_Core.Model.Kundendaten;

namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung {
    /// <summary>
    /// Taxes and social charges on a capital payout; SteuerSozial is the sum of Steuer and Sozial.
    /// </summary>
    public interface IOutputKapitalAuszahlung {

        /**
         * Sets Steuer+Sozial
		 * @param value
		 */
        void setSteuerSozial(decimal value);

        /**
	     * Gets Steuer+Sozial
	     * @return 
	     */
        decimal getSteuerSozial();

        /**
         * Sets Steuer
         * @param value
         */
        void setSteuer(decimal value);

        /**
		 * Gets Steuer
		 * @return 
		 */
        decimal getSteuer();

        /**
		 * Sets Sozial
		 * @param value
		 */
        void setSozial(decimal value);

        /**
		 * Gets Sozial
		 * @return 
		 */
        decimal getSozial();

        /**
         * Sets Kapital netto
         * @param value
         */
        void setKapitalNetto(decimal value);

        /**
		 * Gets Kapital netto
		 * @return 
		 */
        decimal getKapitalNetto();
    }
}
