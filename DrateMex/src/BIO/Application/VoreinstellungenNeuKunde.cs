/*
 * Applies the stored new-customer defaults to a freshly created customer by reading them from the
 * UserConfigManager singleton and copying the Bundesland from their general data onto the given
 * Kunde.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;


namespace DrateMex.BIO.Application
{
    /// <summary>
    /// Stellt die Voreinstellungen fuer den neuen Kunden bereit
    /// </summary>
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {

        #region Konstruktoren

        public VoreinstellungenNeuKunde()
        {
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Setzt Voreinstellungen.
        /// </summary>
        /// <param name="neuerKunde">Kunde.</param>
        public void setVoreinstellungenNeukunde(Kunde neuerKunde)
        {
            // The defaults are read through the configuration singleton at call time rather than
            // kept in a field.
            VoreinstellungenNeuKunden voreinst = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            // Only the Bundesland is copied; every other value on the customer is left as it was.
            neuerKunde.setBundesland(voreinst.getAllgemeineDaten().getBundesland());
        }

        #endregion
    }
}
