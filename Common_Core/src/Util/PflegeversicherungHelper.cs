using Common_Base.Application;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace Common_Core.Util
{
	/// <summary>
	/// Decides whether the care-insurance surcharge applies to a person.
	/// </summary>
	public class PflegeversicherungHelper
	{
		/// <summary>
		/// Prüft ob für ein Kunde der Zuschlag zur Pflegeversicherung beachtet werden muss
		/// <br/>
		/// Hat der Kunde ein Kind wird überprüft ob es sich um einen Zuschlag für kinderlose Handelt,
		/// dieser kann beim Kunde mit Kind logischerweise nicht fällig werden.
		/// </summary>
		/// <param name="kunde">der zu prüfende Kunde</param>
		/// <param name="vipa">die zu prüfende Person<br/><b>VIPA != null</b></param>
		/// <returns>pflicht true<br/></returns>
		public static bool hatZuschlagPflegeversicherung(Kunde kunde, VIPA vipa)
		{
			return hatZuschlagPflegeversicherung(kunde, vipa, kunde.isHatKinder());
		}

		public static bool hatZuschlagPflegeversicherung(Kunde kunde, VIPA vipa, bool hatKinder)
		{
			// The surcharge applies only from exact age 23 on the calculation date and only when
			// there are no children. A 23-year-old without children pays it; the same person with
			// a child does not.
			return kunde.getPerson(vipa).getAlterExakt(AppContextProvider.getApplicationContext().getBerechnungsdatum()) >= 23 && !hatKinder;
		}
	}
}
