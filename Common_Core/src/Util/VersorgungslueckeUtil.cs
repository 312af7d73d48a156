/*
 * Splits per-year pension amounts into over-supply and coverage figures for pension and capital
 * products. Each list method walks its first list year by year, subtracts the values
 * ListHelper.getJahresWertBetragDatum finds for that year in the other lists, and clamps at zero.
 * It returns a pair of a flag, true when any year stays positive, and the resulting list. The
 * isHat methods chain these in a fixed order: pension-product over-supply first, then
 * capital-product over-supply, which subtracts that result, then coverage, which subtracts the
 * matching over-supply from the actual amounts. The two percentage methods turn capital
 * requirements into open and covered shares.
 */
using System;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
/// <summary>
/// Utility Class für die Versorgungslücke
/// </summary>
namespace Common_Core.Util
{
	public class VersorgungslueckeUtil
	{
		/// <summary>
		/// ermittelt die Altersdeckung für Kapitalprodukte
		/// </summary>
		public static KeyValuePairJN<Boolean, IListJN<BetragDatum>> getAltersDeckungKapitalprodukte(IListJN<BetragDatum> istKapital, IListJN<BetragDatum> listAltersUeberversorgungKapitalprodukte)
		{
			IListJN<BetragDatum> listAltersDeckungKapitalprodukte = new ListJN<BetragDatum>();
			Boolean bestehtAltersDeckungKapitalprodukte = false;
			// The result has one entry per entry of istKapital, in the same order; an empty
			// istKapital gives an empty list and false.
			foreach (BetragDatum bd in istKapital)
			{
				// For example, actual capital of 500 with over-supply of 200 in that year gives
				// 300; over-supply above the actual amount gives 0, never a negative value.
				decimal betrag = Math.Max(0, bd.getBetragswert() - ListHelper.getJahresWertBetragDatum(listAltersUeberversorgungKapitalprodukte, bd.getJahr()));
				if (betrag > 0)
					bestehtAltersDeckungKapitalprodukte = true;
				listAltersDeckungKapitalprodukte.add(new BetragDatum(betrag, bd.getJahr()));
			}

			return new KeyValuePairJN<Boolean, IListJN<BetragDatum>>(bestehtAltersDeckungKapitalprodukte, listAltersDeckungKapitalprodukte);
		}

		public static KeyValuePairJN<Boolean, IListJN<BetragDatum>> getAltersUeberversorgungKapitalprodukte(IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{
			IListJN<BetragDatum> listAltersUeberversorgungKapitalprodukte = new ListJN<BetragDatum>();
			Boolean bestehtAltersUeberversorgungKapitalprodukte = false;
			foreach (BetragDatum bd in listAltersUeberversorgungBestehendeVersorgungNach)
			{
				// Subtracts both the existing provision and the pension-product over-supply from
				// the post-check value, so the amount already counted as pension-product
				// over-supply is not counted again here.
				decimal betrag = Math.Max(0, bd.getBetragswert() - ListHelper.getJahresWertBetragDatum(listAltersUeberversorgungBestehendeVersorgung, bd.getJahr()) - ListHelper.getJahresWertBetragDatum(listAltersUeberversorgungRentenprodukte, bd.getJahr()));
				if (betrag > 0)
					bestehtAltersUeberversorgungKapitalprodukte = true;
				listAltersUeberversorgungKapitalprodukte.add(new BetragDatum(betrag, bd.getJahr()));
			}

			return new KeyValuePairJN<Boolean, IListJN<BetragDatum>>(bestehtAltersUeberversorgungKapitalprodukte, listAltersUeberversorgungKapitalprodukte);
		}
		public static KeyValuePairJN<Boolean, IListJN<BetragDatum>> getAltersUeberversorgungRentenprodukte(IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{
			Boolean bestehtAltersUeberversorgungRentenprodukte = false;
			IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte = new ListJN<BetragDatum>();
			foreach (BetragDatum bd in listAltersUeberversorgungBestehendeVersorgungNach)
			{
				// For example, a post-check value of 1000 against an existing provision of 600
				// gives 400 for that year.
				decimal betrag = Math.Max(0, bd.getBetragswert() - ListHelper.getJahresWertBetragDatum(listAltersUeberversorgungBestehendeVersorgung, bd.getJahr()));
				if (betrag > 0)
					bestehtAltersUeberversorgungRentenprodukte = true;
				listAltersUeberversorgungRentenprodukte.add(new BetragDatum(betrag, bd.getJahr()));
			}
			return new KeyValuePairJN<Boolean, IListJN<BetragDatum>>(bestehtAltersUeberversorgungRentenprodukte, listAltersUeberversorgungRentenprodukte);

		}
		public static KeyValuePairJN<Boolean, IListJN<BetragDatum>> getAltersDeckungRentenprodukte(IListJN<BetragDatum> istRenten, IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte)
		{
			IListJN<BetragDatum> listAltersDeckungRentenprodukte = new ListJN<BetragDatum>();
			Boolean bestehtAltersDeckungRentenprodukte = false;
			foreach (BetragDatum bd in istRenten)
			{
				// Same clamped subtraction as for capital products, using the pension-product
				// over-supply.
				decimal betrag = Math.Max(0, bd.getBetragswert() - ListHelper.getJahresWertBetragDatum(listAltersUeberversorgungRentenprodukte, bd.getJahr()));
				if (betrag > 0)
					bestehtAltersDeckungRentenprodukte = true;
				listAltersDeckungRentenprodukte.add(new BetragDatum(betrag, bd.getJahr()));
			}
			return new KeyValuePairJN<Boolean, IListJN<BetragDatum>>(bestehtAltersDeckungRentenprodukte, listAltersDeckungRentenprodukte);
		}
		public static Boolean isHatAltersDeckungKapitalprodukte(IListJN<BetragDatum> istKapital, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{

			// The pension-product list must be computed first, because the capital-product
			// over-supply subtracts it.
			IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte = getAltersUeberversorgungRentenprodukte(listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getValue();
			IListJN<BetragDatum> listAltersUeberversorgungKapitalprodukte = getAltersUeberversorgungKapitalprodukte(listAltersUeberversorgungRentenprodukte, listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getValue();

			return getAltersDeckungKapitalprodukte(istKapital, listAltersUeberversorgungKapitalprodukte).getKey();
		}
		public static Boolean isHatAltersUeberversorgungKapitalprodukte(IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{

			IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte = getAltersUeberversorgungRentenprodukte(listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getValue();

			// Only the flag is returned; the computed list is dropped.
			return getAltersUeberversorgungKapitalprodukte(listAltersUeberversorgungRentenprodukte, listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getKey();
		}
		public static Boolean isHatAltersUeberversorgungRentenprodukte(IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{
			return getAltersUeberversorgungRentenprodukte(listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getKey();
		}
		public static Boolean isHatAltersDeckungRentenprodukte(IListJN<BetragDatum> istRenten, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgungNach)
		{

			IListJN<BetragDatum> listAltersUeberversorgungRentenprodukte = getAltersUeberversorgungRentenprodukte(listAltersUeberversorgungBestehendeVersorgung, listAltersUeberversorgungBestehendeVersorgungNach).getValue();

			// Coverage is measured against the pension-product over-supply derived from the two
			// provision lists, not against a list passed in.
			return getAltersDeckungRentenprodukte(istRenten, listAltersUeberversorgungRentenprodukte).getKey();
		}

		public static decimal getOffeneAltersversorgungsLueckeNachUmsetzungProzent(decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach)
		{
			// A zero requirement counts as fully open (1), which also avoids dividing by zero.
			if (noetigerKapitalbedarfAltersversorgungsLuecke.Equals(0.0m))
				return 1;
			// For example, 30000 still needed of 120000 gives 0.25 before rounding with
			// MathUtilsJN.roundOff.
			return MathUtilsJN.roundOff(noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach / noetigerKapitalbedarfAltersversorgungsLuecke);
		}

		public static decimal getDeckungAltersversorgungsLueckeNachUmsetzungProzent(decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach)
		{
			// Complement of the open share: the 0.25 example gives 0.75, and a zero requirement
			// gives 0.
			return 1 - getOffeneAltersversorgungsLueckeNachUmsetzungProzent(noetigerKapitalbedarfAltersversorgungsLuecke, noetigerKapitalbedarfAltersversorgungsLueckeVorPruefungNach);
		}
	}
}
