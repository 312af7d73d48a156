/*
 * Copies preset values from the user configuration's new-customer defaults into a newly created
 * customer; at present only the Bundesland is set.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;


namespace Tool_UI.TALVANEX.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {
        }

        public void setVoreinstellungenNeukunde(Kunde neuerKunde)
        {
            // The defaults are read again on every call, so configuration changes apply to the
            // next new customer.
            var vorstellungenNeukunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            neuerKunde.setBundesland(vorstellungenNeukunden.getAllgemeineDaten().getBundesland());
        }
    }
}
