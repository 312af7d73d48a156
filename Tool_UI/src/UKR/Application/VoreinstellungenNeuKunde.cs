/*
 * Copies the user's configured defaults for new customers onto a given customer. It sets the
 * federal state from the general data and the annuity product parameters from the returns
 * settings.
 */
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Einstellungen;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Model.Basisdaten;
using Common_Base_Calc.Types.Enums;
using Tool_Core.UKR.Model.SzenarioDaten;

namespace Tool_UI.UKR.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        /// <summary>
        /// The customer must not be null, and its calculation parameters must already exist, since
        /// both are dereferenced without checks.
        /// </summary>
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            VoreinstellungenNeuKunden vorEinstellungenKunden =
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(vorEinstellungenKunden.getAllgemeineDaten().getBundesland());
            // The result of Clone is cast back to RentenprodukteParameter before it is assigned to
            // the customer.
            kunde.getBerechnungsparameter().
                setRentenprodukteParameter((RentenprodukteParameter)vorEinstellungenKunden.getRenditen().getRentenprodukteParameter().Clone());
        }        
   }
}
