/*
 * Copies the user's stored defaults for new customers onto a given customer: the federal state
 * from the general data and a clone of the pension product parameters from the return settings.
 */
using Common_Core.Basisklassen;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Einstellungen;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;


namespace Tool_UI.BRASANOR.Application {
	public class VoreinstellungenNeuKunde : IVoreinstellungenNeuKunde {
		public VoreinstellungenNeuKunde() { }
		
		
		public void setVoreinstellungenNeukunde(Kunde kunde) {
			// Defaults are fetched on each call rather than held in a field.
			VoreinstellungenNeuKunden vn = UserConfigManager.getInstance().getVoreinstellungenNeuKunden();
			kunde.setBundesland(vn.getAllgemeineDaten().getBundesland());
			// The clone is cast back because Clone's declared return type is not
			// RentenprodukteParameter.
			kunde.getBerechnungsparameter().setRentenprodukteParameter((RentenprodukteParameter) vn.getRenditen().getRentenprodukteParameter().Clone());
		}
		
	}
	
	
}
