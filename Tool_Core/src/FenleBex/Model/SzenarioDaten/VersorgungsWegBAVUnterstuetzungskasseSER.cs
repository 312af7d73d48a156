/*
 * Returns the start-of-year savings contribution of this channel for the insured person, and for
 * the partner when the customer is married. Both entry points end in the VIPA overload. It obtains
 * the scenario's basic pension channel from the same totals and passes it, with the start total,
 * to the base calculation.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.SzenarioDaten;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Tool_Core.FenleBex.Model.SzenarioDaten
{
	public class VersorgungsWegBAVUnterstuetzungskasseSER : VersorgungsWegBAVUnterstuetzungskasse
	{
		#region Methoden
		#region public
		public override decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
		{
			// Uses the overridden VIPA overload, so the insured person's value rests on the same
			// basic pension basis as the partner's.
			return getSparleistungBeginnJahr(VIPA.VERSICHERTE_PERSON, gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);		}

		public override decimal getSparleistungBeginnJahrPA(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
		{
			// A customer must be set; on a null getKunde() the call throws.
			if (getKunde().isVerheiratet())
				return getSparleistungBeginnJahr(VIPA.PARTNER, gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
			// For an unmarried customer the partner's share is 0, and no basic pension is fetched.
			return 0;

		}

		/// <summary>
		/// The two tax-saving values and gesamtErsparnisSchnitt feed only the basic pension lookup.
		/// Only the start total goes directly into the base call.
		/// </summary>
		public override decimal getSparleistungBeginnJahr(VIPA vipa, decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
		{
			// Needs the scenario to be a FenleBexSzenario, otherwise the cast throws. The basic
			// pension is fetched with the same totals, so both channels use one basis.
			return base.getSparleistungBeginnJahr(vipa, ((FenleBexSzenario)getKunde().getSzenario()).getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), gesamtErsparnisZuVersicherungsbeginn);
		}
		#endregion
		#endregion
	}
}
