/*
 * Applies the user's saved presets for new customers to a given customer: the federal state, the
 * capital-product and annuity-product parameters, and the asset allocation. Presets are fetched
 * through the user-config singleton on each call.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Basisklassen.Interfaces;

namespace Tool_UI.TELRIDEX.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        { 
        }

        /// <summary>
        /// Expects a customer whose calculation parameters object already exists, since the setters
        /// are called on it.
        /// </summary>
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());

            // The presets are cloned, so the customer does not hold the shared preset instances;
            // how deep each copy goes depends on its Clone implementation.
            kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)voreinstellungenNeuKunden.getRenditen().getKapitalprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)voreinstellungenNeuKunden.getRenditen().getRentenprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setAssetAllocation((Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation)voreinstellungenNeuKunden.getAssetAllocation().Clone());
        }
    }
}
