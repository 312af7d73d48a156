/*
 * Applies the user-configured defaults for new customers to a given customer: its federal state,
 * the capital-product and annuity-product return parameters, and the asset allocation.
 */
namespace Tool_UI.RRP.Application
{
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Basisklassen.Interfaces;
    using Common_Core.Model.Basisdaten;
    using Common_Core.Model.Basisdaten.AssetAllocations;
    using Common_Core.Model.Einstellungen;
    using Common_Core.Model.Kundendaten;
    using Common_Core.UserConfig;

    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // The defaults are fetched fresh from the configuration singleton on every call.
            VoreinstellungenNeuKunden neuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            // The stored state is wrapped as a nullable value for the setter.
            kunde.setBundesland(new Bundesland?(neuKunden.getAllgemeineDaten().getBundesland()));
            // Each parameter set is assigned from its Clone result rather than the stored default
            // object itself.
            kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)neuKunden.getRenditen().getKapitalprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)neuKunden.getRenditen().getRentenprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setAssetAllocation((AssetAllocation)neuKunden.getAssetAllocation().Clone());
        }
    }
}
