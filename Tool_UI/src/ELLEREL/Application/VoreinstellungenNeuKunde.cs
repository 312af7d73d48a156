using System.Windows.Forms;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;

namespace Tool_UI.ELLEREL.Application
{
    /// <summary>
    /// Dieser Klasse stellt Einstellungsdaten für neue Kunden bereit
    /// </summary>
    public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde
    {
        public VoreinstellungenNeuKunde()
        {
        }
        ///<summary>
        ///Die VorEinstellungen werden in den übergebenen Kunden geschrieben.
        ///</summary>
        public void setVoreinstellungenNeukunde(Kunde kunde)
        {
            // Defaults are read from the user configuration on every call, so later changes there
            // apply to the next new customer.
            VoreinstellungenNeuKunden voreinstellungenNeuKunde = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();

            kunde.setBundesland(voreinstellungenNeuKunde.getAllgemeineDaten().getBundesland());
            // The defaults are cloned so that later edits to the customer's parameters leave the
            // stored defaults unchanged.
            kunde.getBerechnungsparameter().setRentenprodukteParameter((Common_Core.Model.Basisdaten.RentenprodukteParameter)voreinstellungenNeuKunde.getRenditen().getRentenprodukteParameter().Clone());
        }
        
    }//End class
   }//End Namespace
