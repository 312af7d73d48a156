/*
 * Applies the user-configured new-customer defaults to a Kunde; this variant copies only the
 * Bundesland from the general data of those defaults.
 */
namespace Tool_UI.VER.Application
{
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Basisklassen.Interfaces;
    using Common_Core.Model.Einstellungen;
    using Common_Core.Model.Kundendaten;
    using Common_Core.UserConfig;

    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {

        }

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            VoreinstellungenNeuKunden voreinstellungenNeuKunden = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            kunde.setBundesland(voreinstellungenNeuKunden.getAllgemeineDaten().getBundesland());
        }
    }
}
