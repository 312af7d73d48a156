/*
 * Copies the user's configured defaults for new customers onto the given Kunde; only the
 * Bundesland from the general data section is set.
 */
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;

namespace Tool_UI.KVNR.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {            
        }

        public void setVoreinstellungenNeukunde(Kunde neuerKunde)
        {
            // The defaults are read from the config manager on each call.
            Common_Core.Model.Einstellungen.VoreinstellungenNeuKunden v = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            neuerKunde.setBundesland(v.getAllgemeineDaten().getBundesland());
        }
    }
}
