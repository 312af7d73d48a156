/*
 * Supplies the sick-pay calculation with its inputs. Customer, person selector, year and
 * contribution amount go to the InputSV base. The net salary is kept here. The three flags are
 * worked out on each call from the person record that the base class returns.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input {
	public class InputKrankengeld : InputSV, IInputKrankengeld {
		
		private readonly decimal nettogehalt;
		
		public InputKrankengeld(Kunde kunde1, VIPA vipa1, int year1, decimal nettogehalt1, decimal bavBeitragUKDZ_AG)
			: base(kunde1, vipa1, year1, bavBeitragUKDZ_AG) {
			nettogehalt = nettogehalt1;
		}
		
		public bool isIstPrivat() {
			return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.PKV;
		}
		
		public bool isIstAnspruchKrankengeld() {
			return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
		}
		
		public decimal getNettogehalt() {
			// The stored salary stays unrounded, and rounding happens on each read.
			return MathUtilsJN.roundDefault(nettogehalt);
		}
		
		public bool isPflegezuschlag() {
			// This is true only when the age is above 23 and the customer has no children. An age
			// of exactly 23 gives false.
			return getKunde().getPerson(getVipa()).getAlter() > 23 && !getKunde().isHatKinder() ? true : false;
		}
	}
}
