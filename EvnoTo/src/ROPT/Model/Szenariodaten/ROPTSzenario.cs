/*
 * Scenario for ROPT that adds a desired pension amount, defaulting to 1700, on top of the
 * inherited scenario. Initialisation first runs the base setup and then fixes the risk questions:
 * no dangerous hobbies, weight 1, no property and none paid off, height 1. The desired pension is
 * a plain field with getter, setter and property, and it raises no change event.
 */
using EvnoTo.BIO.Model.SzenarioDaten;

namespace EvnoTo.ROPT.Model.Szenariodaten
{
    /// <summary>
    /// Kapselt ein Szenario der ROPT.
    /// </summary>
    public class ROPTSzenario : BIOSzenario
    {
        #region Members

        /// <summary>
        /// Wunschrente. Default-Wert ist 1700.
        /// </summary>
        private decimal wunschRente = 1700;

        #endregion

        #region Constructors and Destructors

        protected override void initSzenario()
        {
            // The base initialisation must run first, because the point distribution whose risk
            // questions are overwritten here comes from it.
            base.initSzenario();
            getPunkteverteilung().getRisikofragen().setGefaehrlicheHobbys(false);
            getPunkteverteilung().getRisikofragen().setGewicht(1);
            getPunkteverteilung().getRisikofragen().setImmobilienbesitz(false);
            getPunkteverteilung().getRisikofragen().setImmobilienbesitzAbbezahlt(false);
            getPunkteverteilung().getRisikofragen().setKoerpergroesse(1);
        }
        #endregion

        #region Public methods

        public void setWunschRente(decimal wert)
        {
            // Stores the value without a range check or change notification.
            wunschRente = wert;
        }

        public decimal getWunschRente()
        {
            return wunschRente;
        }
        #endregion

        #region Attributes
        /// <summary>
        /// Gibt die Wunschrente des Kunden an. Default-Wert ist 1700 €.
        /// </summary>
        public decimal WunschRente
        {
            get
            {
                return getWunschRente();
            }

            set
            {
                setWunschRente(value);
            }
        }
        #endregion
    }
}
