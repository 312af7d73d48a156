/*
 * Applies the stored new-customer defaults to a customer by reading them from the
 * user-configuration singleton and copying just their Bundesland onto the given Kunde.
 */
using Common_Base_Calc.Types.Enums;

using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Einstellungen;

using Common_Core.UserConfig;

namespace Tool_UI.BAVArbG.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {

        public VoreinstellungenNeuKunde()
        { 
        }

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // The defaults are looked up on every call rather than kept in this class.
            VoreinstellungenNeuKunden vnk = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
            
            kunde.setBundesland(vnk.getAllgemeineDaten().getBundesland());
        }
    }
}
