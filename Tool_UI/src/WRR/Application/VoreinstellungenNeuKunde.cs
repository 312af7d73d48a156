/*
 * Applies the user's stored defaults for new customers to a Kunde: the federal state from the
 * general data, plus cloned pension-product and Wohn-Riester parameters written into the
 * customer's calculation parameters.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Enums;

namespace Tool_UI.WRR.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {

        #region IVoreinstellungenNeuKunde Members

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // The defaults are read from the UserConfigManager singleton on every call, so the
            // current configuration is used.
            Common_Core.Model.Einstellungen.VoreinstellungenNeuKunden vn = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            // A null kunde throws here, before anything is changed.
            kunde.setBundesland(vn.getAllgemeineDaten().getBundesland());

            // Rentenprodukte
            kunde.getBerechnungsparameter().setRentenprodukteParameter(
                (Common_Core.Model.Basisdaten.RentenprodukteParameter)vn.getRenditen().getRentenprodukteParameter().Clone());


            // Wohn-Riester Einstellungen
            kunde.getBerechnungsparameter().setWohnRiester((Common_Core.Model.Basisdaten.WohnRiesterParameter)vn.getWohnRiester().Clone());
        }
        #endregion
    }
}
