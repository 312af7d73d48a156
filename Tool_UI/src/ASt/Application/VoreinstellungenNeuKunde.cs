/*
 * Sets up a new Kunde with the defaults from the user configuration's VoreinstellungenNeuKunden.
 * It copies the Bundesland and the capital and annuity product parameters onto the Kunde.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Basisdaten;

namespace Tool_UI.ASt.Application
{
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {

        public VoreinstellungenNeuKunde()
        {
        }

        public void setVoreinstellungenNeukunde(Kunde kunde)
        {

            VoreinstellungenNeuKunden vok = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(vok.getAllgemeineDaten().getBundesland());

            // The Kunde gets the results of Clone, cast back to the concrete parameter types,
            // rather than the configuration's own parameter objects.
            kunde.getBerechnungsparameter().setKapitalprodukteParameter((KapitalprodukteParameter)vok.getRenditen().getKapitalprodukteParameter().Clone());
            kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter)vok.getRenditen().getRentenprodukteParameter().Clone());
        }
    }
}
