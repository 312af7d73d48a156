/*
 * Reads tax-saving results. One method runs a SteuerersparnisService for a customer and picks the
 * largest total saving; the other optionally converts yearly values to monthly ones.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Kundendaten;
using EvraRia;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;

namespace Common_Core.Util
{
	public class SteuerersparnisUtil
	{

		public static decimal getMaxGesamtErsparnis(Kunde kunde)
		{
			IInputSteuerersparnis input = new InputSteuerersparnis(kunde);
			SteuerersparnisService service = new SteuerersparnisService(input);
			IOutputSteuerersparnis output = service.getOutputSteuerersparnis();
			decimal maxErsparnis = 0;

			// Maximum der Gesamtersparnis finden
			IListJN<BetragDatum> listGesamtErsparnis = output.getGesamtersparnis();
			// Sorts the service's list in place, ascending with BetragDatumComparer, so the last
			// entry is taken as the maximum; an empty list leaves the result at 0.
			listGesamtErsparnis.sort(new Common_Base_Calc.Types.Finance.Comparer.BetragDatumComparer(SortDirection.ASC));
			if (listGesamtErsparnis.size() > 0)
				maxErsparnis = listGesamtErsparnis.get(listGesamtErsparnis.size() - 1).getBetragswert();
			return maxErsparnis;
		}

		/// <summary>
		/// Prüft, ob die Umrechnung in Monatswerte vorgenommen werden soll.
		/// </summary>
		/// <param name="steuerersparnisAlterseinkuenftegesetz">Input</param>
		/// <param name="monatswerte">true wenn in Monatswerten zurückgegeben werden soll</param>
		/// <returns>liste mit eventuell umgerechneten Werten</returns>
		public static IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz(IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, Boolean monatswerte)
		{
			// Without conversion, the same list instance is returned rather than a copy.
			if (!monatswerte)
				return steuerersparnisAlterseinkuenftegesetz;

			IListJN<BetragDatum> liste = steuerersparnisAlterseinkuenftegesetz;
			IListJN<BetragDatum> listeMonatswerte = new ListJN<BetragDatum>();
			foreach (BetragDatum bd in liste)
			{
				// Each amount is divided by 12 and keeps its year, so 1200 becomes 100; the input
				// list is left unchanged.
				listeMonatswerte.add(new BetragDatum(bd.getBetragswert() / 12.0m, bd.getJahr()));
			}
			return listeMonatswerte;
		}
	}
}
