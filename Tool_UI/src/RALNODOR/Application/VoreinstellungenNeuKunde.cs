/*
 * Applies the stored new-customer presets to a customer by copying the Bundesland from the
 * presets' general data onto it.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.UserConfig;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Einstellungen;

namespace Tool_UI.RALNODOR.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {
        }

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // Presets are fetched from the configuration singleton on every call, so later
            // configuration changes apply to the next customer.
            VoreinstellungenNeuKunden presets = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(presets.getAllgemeineDaten().getBundesland());
        }
    }
}
