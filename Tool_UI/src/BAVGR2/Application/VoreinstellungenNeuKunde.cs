/*
 * Copies the federal state from the user configuration's new-customer presets onto the given
 * customer, leaving every other preset unapplied.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
namespace Tool_UI.BAVGR2.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde() { }
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            VoreinstellungenNeuKunden vorstellungen = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            // The customer is changed in place, and the presets are read fresh on each call.
            kunde.setBundesland(vorstellungen.getAllgemeineDaten().getBundesland());
        }

    }
}
