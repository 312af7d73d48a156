using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using EvraRia.Util;

namespace ZaldeNor.Calc_Riester.Rechner
{
	/**
	 * RechnerZulagenUngekuerzt stellt die berechneten entsprechenden gesetzlichen Riesterzulagenbetraege in ungekuerzter 
	 * Form zur Verfuegung. Hintergrund ist, dass im Gegensatz zur staatlichen Riesterzulagenberechnung in der 
	 * standardmaessigen Produktrechnung die Zulagen nur grundstaetzlich Vollbetrag ausgezahlt werden, es jedoch Sonderfaelle 
	 * gibt, bei denen die Zulagen anteilig ausgezahlt werden und somit der vollstaendige Ausgangsbetrag - ohne tatsaechliche 
	 * Beruecksichtigung von Kuerzungsgruenden - bekannt sein muss.
	 * 
	 * Im Einzelnen stellt der vorliegende Rechner ungekuerzte Riesterzulagenwerte fuer folgende Zwecke bereit:
	 * ++ Ungekuerzte Zulage (Grundzulage zzgl. Kinderzulage) und zusaetzlich ungekuerzter Berufseinsteigerbonus
	 * 
	 * Abschliessend werden die Anteile der einzelnen Summanden der ungekuerzten Gesamtzulage berechnet 
	 * (Vorbereitung fuer die spaetere Darstellung in der PDF-Kundeninformation).
	 * 
	 * Unterstuetzte Vertragsausgestaltungen und Einschraenkungen --> Siehe Beschreibung RechnerBasis
	 * 
	 * @param input (kompletter) Input, auch fuer folgende Bausteine:
	 *              1) Common_Baustein-Rechner_Vertragsdatenermittlung
	 *              2) CalcBaustein-Rechner_Verlaufsdatenermittlung
	 */
	public class RechnerZulagenUngekuerzt : RechnerBasis
	{
		public RechnerZulagenUngekuerzt(VersorgungswegeInput input) :
			base(input)
		{
		}

		/** 
		 * Ermittelt fuer das angegebene Jahr die ungekuerzte Gesamtzulage (Grundzulage zzgl. Kinderzulage) sowie optional 
		 * zusaetzlich den ungekuerzten Berufseinsteigerbonus (BerEb). 
		 * 
		 * @param vipa der ermittelte Wert betrifft die angegebene Person
		 * @param jahr betrachtetes Kalenderjahr
		 * @param addBerufseinsteigerbonus @c true  -Berufseinsteigerbonus zusaetzlich mitberechnen.<br> @c false -Berufseinsteigerbonus nicht mitberechnen.
		 * 
		 * @return ungekuerzte Gesamtzulage (@c 0 falls nach dem Ende der Ansparphase angefragt wird)
		 */
		public decimal getUngekuerzteZulagenJahrI(VIPA vipa, int jahr, bool addBerufseinsteigerbonus)
		{
			// Only the year of the end-of-accumulation date is compared, so the whole final year
			// still yields allowances; any later year returns zero.
			if (jahr > getInput().getPersonendaten(vipa).getStartdatumAnsparphaseEndjahr().getYear())
			{
				return 0;
			}

			// Basic allowance and child allowances are always summed, unreduced; no reduction
			// reasons are applied anywhere in this calculation.
			decimal ungekuerzteZulagen = ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter.GesetzlicheVorgaben.getGrundzulage(jahr) + getSummeKinderzulageJahrI(vipa, jahr);

			if (addBerufseinsteigerbonus)
			{
				// The starter bonus is only nonzero in the year contributions begin, so including
				// it affects that single year.
				ungekuerzteZulagen += getBerufseinsteigerBonusJahrI(vipa, jahr);
			}

			return ungekuerzteZulagen;

		}

		/** 
		 * Ermittelt die ungekuerzte Summe der Kinderzulage für das angegebene Jahr. 
		 * @param vipa der ermittelte Wert betrifft die angegebene Person
		 * @param jahr betrachtetes Kalenderjahr
		 * @return Summe der ungekuerzten Kinderzulage des angegebenen Kalenderjahres ( @c 0 falls keine Kinderzulage gewaehrt wird)
		 */
		public decimal getSummeKinderzulageJahrI(VIPA vipa, int jahr)
		{
			decimal summeKinderzulage = 0;

			// Without the child-allowance flag on the person, children are ignored entirely and
			// the sum stays zero.
			if (getInput().getPersonendaten(vipa).isHatKinderzulage())
			{
				foreach (IKind kind in getInput().getKinder())
				{
					// Every child in the input counts for each person, as long as child benefit
					// applies in that year; the second argument is passed as 0.
					if (kind.isKindergeldberechtigt(jahr, 0))
					{
						// Children born before 2008 get the year-dependent amount, later births a
						// fixed amount independent of the year.
						if (kind.getGeburtsdatum().getYear() < 2008)
						{
							summeKinderzulage += ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter.GesetzlicheVorgaben.getKinderzulage(jahr);
						}
						else
						{
							summeKinderzulage += ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter.GesetzlicheVorgaben.getKinderzulageKinderAb2008();
						}
					}
				}
			}
			return summeKinderzulage;
		}

		/** 
		 * Ermittelt den ungekuerzten absoluten Berufseinsteigerbonus fuer das angegebene Jahr.  
		 * @param vipa der ermittelte Wert betrifft die angegebene Person
		 * @param jahr betrachtetes Kalenderjahr
		 * @return ungekuerzter Berufseinsteigerbonus des angegebenen Kalenderjahres ( @c 0 falls nicht berufseinsteigerbonusberechtigt)
		 */
		public decimal getBerufseinsteigerBonusJahrI(VIPA vipa, int jahr)
		{
			// Only persons with calculation mode MIT can receive the bonus; every other mode
			// returns zero.
			if (getInput().getBerechnetePerson(vipa) == RiesterBerechnetePerson.MIT)
			{
				// Age is measured on 1 January of the first contribution year, so someone turning
				// 25 later that year still qualifies.
				if (jahr == getInput().getPersonendaten(vipa).getBeitragsbeginn().getYear() && isGewaehrungBerufseinsteigerbonus(vipa) && DateUtil.determineAlterExakt(new DateTimeJN(getInput().getPersonendaten(vipa).getBeitragsbeginn().getYear(), 1, 1), getInput().getPersonendaten(vipa).getGeburtsdatum()) < 25)
				{
					// The bonus is a fixed 200 per qualifying year; no reduction is applied.
					return 200;
				}
			}
			return 0;
		}

		private bool isGewaehrungBerufseinsteigerbonus(VIPA vipa)
		{
			// Any person other than VP1 reads the PA flag.
			return vipa == VIPA.VP1 ? getInput().isGewaehrungBerufseinsteigerbonus() : getInput().isGewaehrungBerufseinsteigerbonusPA();
		}

		/** 
		 * Ermittelt fuer das angegebene Beitragsjahr i und vipa den Anteil des Berufseinsteigerbonus an den ungekürzten Zulagen. 
		 * @param vipa der ermittelte Wert betrifft die angegebene Person
		 * @param jahr betrachtetes Kalenderjahr 
		 * @return Anteil Berufseinsteigerbonus ( @c 0 falls die ungekuerzten Zulagen 0 betragen) 
		 */
		public decimal getAnteilZulageBerufseinsteigerBonusJahrI_MittelbarUnmittelbarFoerderfaehiger(VIPA vipa, int jahr)
		{
			decimal gesamtzulage = getUngekuerzteZulagenJahrI(vipa, jahr, true);
			// Guards the division below; zero total allowances, such as after the accumulation
			// phase, give a share of zero.
			if (gesamtzulage == 0)
			{
				return 0.0m;
			}
			// Example: basic allowance 175, no children, bonus 200 gives 200 / 375, about 0.533.
			return getBerufseinsteigerBonusJahrI(vipa, jahr) / getUngekuerzteZulagenJahrI(vipa, jahr, true);
		}
	}
}
