/*
 * Applies the user-configured new-customer defaults to a Kunde. It sets the Bundesland, then fills
 * the customer's Berechnungsparameter with capital-product, annuity-product, asset-allocation and
 * WohnRiester settings.
 */
namespace Tool_UI.VP.Application
{
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Basisklassen.Interfaces;
    using Common_Core.Model.Basisdaten;
    using Common_Core.Model.Einstellungen;
    using Common_Core.Model.Kundendaten;
    using Common_Core.UserConfig;

    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // The defaults object is fetched once and read for all five values.
            VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());
            // Each parameter object goes through Clone() and is cast back to its concrete type
            // before being assigned, unlike the Bundesland, which is set directly.
            kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)voreinstellungenNeuKunden.getRenditen().getKapitalprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)voreinstellungenNeuKunden.getRenditen().getRentenprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setAssetAllocation((Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation)voreinstellungenNeuKunden.getAssetAllocation().Clone());
            kunde.getBerechnungsparameter().setWohnRiester((Common_Core.Model.Basisdaten.WohnRiesterParameter)voreinstellungenNeuKunden.getWohnRiester().Clone());
        }
    }
}
