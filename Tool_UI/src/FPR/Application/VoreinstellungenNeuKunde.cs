/*
 * Copies the new-customer defaults from the user configuration into the given customer: its
 * Bundesland, then its capital product parameters, annuity product parameters and asset
 * allocation.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;


namespace Tool_UI.FPR.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        #region Constructor

        public VoreinstellungenNeuKunde()
        {
        }

        #endregion


        #region Interface members

        /// <summary>
        /// Übernimmt die Voreinstellungen für Neukunden in den übergebenen Kunden.
        /// </summary>
        /// <param name="kunde"></param>
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // The defaults are fetched again on every call, so a customer set up later receives
            // the defaults as they stand at that time.
            VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());

            // Each parameter object is set from a Clone() cast back to its own type rather than
            // from the configured object itself, unlike the Bundesland above.
            kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)voreinstellungenNeuKunden.getRenditen().getKapitalprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)voreinstellungenNeuKunden.getRenditen().getRentenprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setAssetAllocation((Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation)voreinstellungenNeuKunden.getAssetAllocation().Clone());
        }

        #endregion
    }
}
