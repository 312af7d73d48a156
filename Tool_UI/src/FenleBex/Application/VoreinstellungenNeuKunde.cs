/*
 * Copies the stored new-customer defaults from the user configuration onto a given customer,
 * namely the federal state and a clone of the pension product parameters.
 */
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Einstellungen;
using Common_Core.UserConfig;

namespace Tool_UI.FenleBex.Application
{
    public class VoreinstellungenNeuKunde : Common_Core.Basisklassen.Interfaces.IVoreinstellungenNeuKunde
    {
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            VoreinstellungenNeuKunden vorEinstellungen = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            kunde.setBundesland(vorEinstellungen.getAllgemeineDaten().getBundesland());
            // The cast expects Clone to return a RentenprodukteParameter; any other type throws
            // InvalidCastException.
            kunde.getBerechnungsparameter().setRentenprodukteParameter((Common_Core.Model.Basisdaten.RentenprodukteParameter)vorEinstellungen.getRenditen().getRentenprodukteParameter().Clone());
        }
    }
}
