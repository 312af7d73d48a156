/*
 * Copies the stored new-customer defaults onto a customer: it reads them from the user config
 * singleton, sets the Bundesland, then replaces four calculation parameter sets with Clone results
 * of the stored ones.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;

namespace DrateMex.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        /// <summary>
        /// The customer and its calculation parameters must be non-null, or the first call on them
        /// throws.
        /// </summary>
        public void setVoreinstellungenNeukunde(Kunde neuerKunde)
        {
            var voreinstellungen = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            neuerKunde.setBundesland(voreinstellungen.getAllgemeineDaten().getBundesland());

            // Each explicit cast throws InvalidCastException if Clone returns another type.
            neuerKunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)voreinstellungen.getRenditen().getKapitalprodukteParameter().Clone());
            neuerKunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)voreinstellungen.getRenditen().getRentenprodukteParameter().Clone());
            neuerKunde.getBerechnungsparameter().setAssetAllocation((AssetAllocation)voreinstellungen.getAssetAllocation().Clone());
            neuerKunde.getBerechnungsparameter().setWohnRiester((WohnRiesterParameter)voreinstellungen.getWohnRiester().Clone());
        }
    }
}
