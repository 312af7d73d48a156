/*
 * Builds yearly repayment tables for the loan phase of five financing variants held in the output
 * object, then derives from them the allocated subsidies, the saved interest and the borrower's
 * own financing cost. berechneDarlehensphase stores input and output in fields and runs the
 * repayment plans, then the subsidy and interest sums, then the financing cost, because each step
 * reads lists that earlier steps appended to. FinancialRechner produces most tables, which are
 * copied into four index-aligned lists per loan: annuity, remaining balance, interest and
 * principal. Several Riester plans pay a reference plan's annuity plus each year's provisional tax
 * saving and allowance. Yearly lists are walked either by year lookup or by indexes that advance
 * one step per year.
 */
using System;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;
using ZaldeNor.Calc_WohnRiester.Input.Types;
using ZaldeNor.Calc_WohnRiester.Output;


namespace ZaldeNor.Calc_WohnRiester.Rechner
{
	public sealed class WohnRiesterRechnerDarlehensphase
	{

		/// <summary>
		/// Set on each call of berechneDarlehensphase and read by every private step. It stays null
		/// until then, so the private methods can only run through that entry point.
		/// </summary>
		private IWohnRiesterDarlehensphaseInput input = null;
		/// <summary>
		/// Target of all results: the steps append to its contract lists and set its sums. They
		/// also read values already present in it, such as start and end years, loan amounts,
		/// provisional savings, tax savings and allowances.
		/// </summary>
		private WohnRiesterOutput output = null;
		/// <summary>
		/// Created once per instance. It receives the total annuity of the mit-Riester
		/// Bausparvertrag before any subsidy is added, the same bank loan principal, and a bank
		/// plan on that unsubsidised payment. The mit-Riester plans in both loan phases are then
		/// built from its annuities plus the yearly tax saving and allowance. Its Bauspar annuity
		/// list is not filled in this class, so the mit-Riester contract's list is used in its
		/// place.
		/// </summary>
		private readonly Vertrag fiktiverBausparvertragMitRiester = new Vertrag(); //erzeugt den Bausprvertragsdarlehenssumme wie ohne Riester; wird in Berechnung der Bankdarlehensphase verwendet

		/// <summary>
		/// Sucht ab Index=currentValue den Index des Jahres in BetragDatum
		/// -1 entspricht keinem Index
		/// </summary>
		/// <param name="betragDatum"></param>
		/// <param name="jahr"></param>
		/// <param name="currentValue"> fängt i.d.R. bei -1 an</param>
		/// <returns></returns>
		private static int getIndexOfJear(IListJN<BetragDatum> betragDatum, int jahr, int currentValue)
		{
			// Cursor form of the year search. A value of -1 means no position is known yet, so the
			// full search runs and the year is used; any other value is simply advanced by one and
			// the year is ignored. Example: list years 2020..2025 with year 2022 and cursor -1
			// gives 2, and the next call with cursor 2 gives 3. A search miss returns -1, so the
			// following call searches again.
			if (-1 == currentValue)
			{
				return getIndexOfJear(betragDatum, jahr);
			}

			// There is no year or bounds check here. The step is right only when the list holds
			// exactly one entry per consecutive year, in the same year order as the caller's loop.
			return currentValue + 1;
		}

		/// <summary>
		/// liefert den Index, dessen Jahr als erstes gleich oder grösser als das übergebene Jahr ist
		/// -1 entspricht nicht im Index vorhanden
		/// </summary>
		/// <param name="betragDatum">Liste BetragDatum</param>
		/// <param name="jahr"></param>
		/// <returns></returns>
		private static int getIndexOfJear(IListJN<BetragDatum> betragDatum, int jahr)
		{
			int i;
			bool gefunden = false;
			// Linear scan for the first entry whose year is at or after the requested year.
			// Example: years 2020, 2021, 2022 give 1 for year 2021, 0 for 2019 and -1 for 2030; an
			// empty list gives -1. With unsorted years the first qualifying position wins, so
			// callers rely on ascending years.
			for (i = 0; i < betragDatum.size(); ++i)
			{
				if (betragDatum.get(i).getJahr() >= jahr)
				{
					gefunden = true;
					break;
				}
			}

			// The flag separates a hit from running off the end, where i equals size and is not a
			// valid index.
			if (gefunden)
			{
				return i;
			}

			return -1;
		}


		/// <summary>
		/// Adds the amounts of all entries whose year lies in the closed range from beginnJahr to
		/// endJahr, in any order. An empty list, or a start year after the end year, gives zero.
		/// Example: 2020:100, 2021:200, 2022:300 with range 2021..2022 sums to 500.
		/// </summary>
		private static decimal getSumOfList(int beginnJahr, int endJahr, IListJN<BetragDatum> betragDatum)
		{
			decimal ret = new decimal(0.0);
			for (int i = 0; i < betragDatum.size(); ++i)
			{
				if (betragDatum.get(i).getJahr() >= beginnJahr && betragDatum.get(i).getJahr() <= endJahr)
				{
					ret += betragDatum.get(i).getBetragswert();
				}
			}
			return ret;
		}

		/// <summary>
		/// Finds the year after which the principal drops to zero. The first entry with a positive
		/// amount followed by a zero amount sets LetztesTilgungsjahr to 1 January of its year; for
		/// example 2020:100, 2021:50, 2022:0 gives 2021. If no such pair exists, the loop reaches
		/// the last entry and its year is used. An empty list leaves the value unchanged.
		/// </summary>
		private static void bestimmeDasLetzteJahrDerTilgung(Vertrag vertrag)
		{
			for (int indexOfJahr = 0; indexOfJahr < vertrag.getSummeTilgungAlleJahre().size(); indexOfJahr++)
			{
				// The last index has no successor to compare with, so it is handled by the else
				// branch. That branch only runs when no earlier break occurred.
				if (indexOfJahr < vertrag.getSummeTilgungAlleJahre().size() - 1)
				{
					if (vertrag.getSummeTilgungAlleJahre().get(indexOfJahr).getBetragswert() > new decimal(0) && vertrag.getSummeTilgungAlleJahre().get(indexOfJahr + 1).getBetragswert() == new decimal(0))
					{
						vertrag.setLetztesTilgungsjahr(new DateTimeJN(vertrag.getSummeTilgungAlleJahre().get(indexOfJahr).getJahr(), 1, 1));
						break;
					}
				}
				else
				{
					vertrag.setLetztesTilgungsjahr(new DateTimeJN(vertrag.getSummeTilgungAlleJahre().get(indexOfJahr).getJahr(), 1, 1));
				}
			}
		}

		/// <summary>
		/// The order of the five steps matters. The subsidy step reads principal and interest lists
		/// filled by the three repayment-plan steps, and the financing-cost step reads the subsidy
		/// and interest totals. Each step appends to lists on the output object, so the results
		/// depend on those lists holding only what earlier steps added.
		/// </summary>
		public void berechneDarlehensphase(IWohnRiesterDarlehensphaseInput input1, WohnRiesterOutput output1)
		{
			this.input = input1;
			this.output = output1;
			berechneTilgungsplanBeiAlternativeBausparvertrag();
			berechneTilgungsplanBeiAlternativeRiesterRentenVertrag();
			berechneTilgungsplanBeiAlternativeKombiDarlehen();
			berechneRiesterFoerderung();
			berechneFinanzierungsaufwand();
		}

		//abschnittnr 31
		private void berechneTilgungsplanBeiAlternativeBausparvertrag()
		{
			// The Bauspar phase must come first. The bank phase starts from the remaining bank
			// balance at the Bauspar end year and, for the mit-Riester contract, from the
			// annuities of fiktiverBausparvertragMitRiester; both are set in this first step.
			berechneTilgungsplanFuerDieBauspardarlehensphase();
			berechneTilgungsplanFuerDieBankdarlehensphase();
		}

		//abschnittnr 32
		private void berechneTilgungsplanFuerDieBauspardarlehensphase()
		{
			// Fills the Bauspar loan tables of both contracts first, because the total annuity
			// calculation below reads these Bauspar annuities by index.
			berechneDieAnnuitaetZinslastUndResttilgungssummeDesBauspardarlehensFuerBausparalternative(output.getBausparvertragOhneRiester());
			berechneDieAnnuitaetZinslastUndResttilgungssummeDesBauspardarlehensFuerBausparalternative(output.getBausparvertragMitRiester());

			// The weighted rate blends Bauspar and bank interest by their shares of the loan sum.
			// It is used for a notional level annuity on the whole loan.
			decimal zinsBauspardarlehensphaseBausparvertragOhneRiester = berechneDenGewichtetenZinsFuerBeideBausparalternativen(output.getBausparvertragOhneRiester());
			decimal zinsBauspardarlehensphaseBausparvertragMitRiester = berechneDenGewichtetenZinsFuerBeideBausparalternativen(output.getBausparvertragMitRiester());
			// Without Riester, the total annuity is stored on the contract itself. With Riester it
			// goes to fiktiverBausparvertragMitRiester, and the real contract receives it plus
			// subsidies in the loop below.
			output.getBausparvertragOhneRiester().setGesamtAnnuitaetBauspardarlehensphaseAlleJahre(berechneDieGesamtAnnuitaetFuerBeideBausparalternativen(zinsBauspardarlehensphaseBausparvertragOhneRiester, output.getBausparvertragOhneRiester()));
			fiktiverBausparvertragMitRiester.setGesamtAnnuitaetBauspardarlehensphaseAlleJahre(berechneDieGesamtAnnuitaetFuerBeideBausparalternativen(zinsBauspardarlehensphaseBausparvertragMitRiester, output.getBausparvertragMitRiester()));
			// An empty total annuity list, meaning no year inside the Bauspar phase, skips the
			// subsidy addition. The first year is needed to position the subsidy index.
			if (fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().size() != 0)
			{
				// The tax-saving index found for the first annuity year is also used for the
				// allowance list, so both provisional lists must share one year layout. The index
				// then advances by one per annuity year.
				int indexOfVorlaeufigeSteuerersparnis = getIndexOfJear(output.getVorlaeufigeSteuerersparnisAlleJahre(), fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().get(0).getJahr());
				for (int indexGesamtAnnuitaetOhneRiester = 0; indexGesamtAnnuitaetOhneRiester < fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().size(); indexGesamtAnnuitaetOhneRiester++)
				{
					// The mit-Riester total payment equals the unsubsidised payment plus that
					// year's provisional tax saving and allowance. Example: 10,000 + 300 + 175 =
					// 10,475.
					decimal gesamtAnnuitaetGesamt = fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().get(indexGesamtAnnuitaetOhneRiester).getBetragswert() + output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexOfVorlaeufigeSteuerersparnis).getBetragswert() + output.getVorlaeufigeZulagen().get(indexOfVorlaeufigeSteuerersparnis).getBetragswert();
					output.getBausparvertragMitRiester().getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().add(new BetragDatum(gesamtAnnuitaetGesamt, fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre().get(indexGesamtAnnuitaetOhneRiester).getJahr()));
					++indexOfVorlaeufigeSteuerersparnis;
				}
			}

			//--Tilgungsplan Bankdaralehen 
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehenBausparvertragOhneRiester = getVorlaeufigeAnnuitaetBankdarlehen(output.getBausparvertragOhneRiester().getGesamtAnnuitaetBauspardarlehensphaseAlleJahre(), output.getBausparvertragOhneRiester().getAnnuitaetBauspardarlehenAlleJahre());
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehenBausparvertragMitRiester = getVorlaeufigeAnnuitaetBankdarlehen(output.getBausparvertragMitRiester().getGesamtAnnuitaetBauspardarlehensphaseAlleJahre(), output.getBausparvertragMitRiester().getAnnuitaetBauspardarlehenAlleJahre());
			// fiktiverBausparvertragMitRiester has no Bauspar annuities of its own, so the
			// mit-Riester contract's Bauspar annuities are subtracted from its total.
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehenFiktiverBausparvertragMitRiester = getVorlaeufigeAnnuitaetBankdarlehen(fiktiverBausparvertragMitRiester.getGesamtAnnuitaetBauspardarlehensphaseAlleJahre(), output.getBausparvertragMitRiester().getAnnuitaetBauspardarlehenAlleJahre());
			berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(output.getBausparvertragOhneRiester(), vorlaeufigeAnnuitaetBankdarlehenBausparvertragOhneRiester);
			berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(output.getBausparvertragMitRiester(), vorlaeufigeAnnuitaetBankdarlehenBausparvertragMitRiester);
			// The notional contract needs the same bank loan principal before its bank plan can
			// run, and it is copied only here.
			fiktiverBausparvertragMitRiester.setBankdarlehen(output.getBausparvertragMitRiester().getBankdarlehen());
			// This plan on the unsubsidised bank payment also sets the notional contract's bank
			// balance at the Bauspar end year. The bank phase then amortises that balance.
			berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(fiktiverBausparvertragMitRiester, vorlaeufigeAnnuitaetBankdarlehenFiktiverBausparvertragMitRiester);
		}
		//abschnittnr 11
		private decimal berechneDenGewichtetenZinsFuerBeideBausparalternativen(Vertrag vertrag)
		{
			// Share of the Bauspar loan in the loan sum; the bank share is the remainder to 1.
			// Example: a Bauspardarlehen of 40,000 out of 100,000 gives 0.4 and 0.6, and with
			// rates 0.03 and 0.05 the weighted rate is 0.03·0.4 + 0.05·0.6 = 0.042. A loan sum of
			// zero makes the decimal division throw DivideByZeroException.
			decimal anteilZinslastBauspardarlehen = vertrag.getBauspardarlehen() / vertrag.getDarlehenssumme();
			decimal anteilZinslastBankdarlehen = new decimal(1.0) - anteilZinslastBauspardarlehen;

			return input.getZinsDarlehensphaseBausparvertrag() * anteilZinslastBauspardarlehen + input.getZinsBankdarlehen() * anteilZinslastBankdarlehen;
		}
		//abschnittnr 12
		private IListJN<BetragDatum> berechneDieGesamtAnnuitaetFuerBeideBausparalternativen(decimal zinsBauspardarlehensphase, Vertrag vertrag)
		{
			// Level annuity on the whole loan sum at the weighted rate across the full loan phase.
			// Only the rows whose year lies inside the Bauspar phase are kept below.
			OutputKapitalverrentung outputVerrentungBauspardarlehenOhneRiester = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), vertrag.getDarlehenssumme(), zinsBauspardarlehensphase, new decimal(0.0), false, output.getDarlehensEndjahr(), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			IListJN<BetragDatum> vorlaeufigeGesamtAnnuitaet = new ListJN<BetragDatum>();
			// Interest-only cost of the bank loan for one year, taken as principal times rate. For
			// example, 60,000 × 0.05 = 3,000, the same amount for every year.
			decimal zinslastBankdarlehen = vertrag.getBankdarlehen() * input.getZinsBankdarlehen();
			for (int indexAlleJahreBauspardarlehensphase = 0; indexAlleJahreBauspardarlehensphase < outputVerrentungBauspardarlehenOhneRiester.getAlleJahre().size(); indexAlleJahreBauspardarlehensphase++)
			{
				// Filters rows to the Bauspar phase. The Bauspar annuity is read at the row index,
				// not at the count of kept rows, so both lists must start at the loan start year.
				if (outputVerrentungBauspardarlehenOhneRiester.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr() >= output.getDarlehensStartjahr().getYear() && outputVerrentungBauspardarlehenOhneRiester.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					// Each year pays the larger of the level annuity and the Bauspar annuity plus
					// bank interest, so the payment is never less than the Bauspar annuity plus
					// bank interest. Example: a level annuity of 6,000 against 4,500 + 3,000 =
					// 7,500 gives 7,500.
					decimal maxWert = Math.Max(outputVerrentungBauspardarlehenOhneRiester.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahresZahlungStatisch(), vertrag.getAnnuitaetBauspardarlehenAlleJahre().get(indexAlleJahreBauspardarlehensphase).getBetragswert() + zinslastBankdarlehen);
					vorlaeufigeGesamtAnnuitaet.add(new BetragDatum(maxWert, outputVerrentungBauspardarlehenOhneRiester.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr()));
				}
			}
			return vorlaeufigeGesamtAnnuitaet;
		}

		//abschnittnr 13
		private void berechneDieAnnuitaetZinslastUndResttilgungssummeDesBauspardarlehensFuerBausparalternative(Vertrag vertrag)
		{
			// Level annuity on the Bauspar loan at the Bauspar loan rate, from the loan start to
			// one year past the Bauspar end year.
			OutputKapitalverrentung outputVerrentung = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getDarlehensStartjahr(), output.getBauspardarlehensEndjahr().addYears(1), vertrag.getBauspardarlehen(), input.getZinsDarlehensphaseBausparvertrag(), new decimal(0.0), false, output.getDarlehensEndjahr(), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			// The final row of the result is skipped. Each kept row is spread over four lists with
			// the same year, which keeps them index-aligned for the index-based reads elsewhere in
			// this class.
			for (int indexAlleJahreBauspardarlehensphase = 0; indexAlleJahreBauspardarlehensphase < outputVerrentung.getAlleJahre().size() - 1; indexAlleJahreBauspardarlehensphase++)
			{
				vertrag.getAnnuitaetBauspardarlehenAlleJahre().add(new BetragDatum(outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahresZahlungStatisch(), outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr()));
				vertrag.getRestTilgungssummeBauspardarlehenAlleJahre().add(new BetragDatum(outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getRestKapitalwertStatisch(), outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr()));
				vertrag.getZinslastBauspardarlehenAlleJahre().add(new BetragDatum(outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahresZinsenStatisch(), outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr()));
				vertrag.getTilgungBauspardarlehenAlleJahre().add(new BetragDatum(outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getKapitalverzehrStatisch(), outputVerrentung.getAlleJahre().get(indexAlleJahreBauspardarlehensphase).getJahr()));
			}
		}
		/// <summary>
		/// Subtracts the Bauspar annuity from the total annuity index by index and takes the year
		/// from the Bauspar list. Example: a total of 7,500 and a Bauspar annuity of 4,500 give
		/// 3,000. The Bauspar list must be at least as long as the total list and start in the same
		/// year.
		/// </summary>
		private IListJN<BetragDatum> getVorlaeufigeAnnuitaetBankdarlehen(IListJN<BetragDatum> gesamtAnnuitaetBauspardarlehensphase, IListJN<BetragDatum> annuitaetBauspardarlehen)
		{
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen = new ListJN<BetragDatum>();
			for (int indexGesamtAnnuitaetBauspardarlehensphase = 0; indexGesamtAnnuitaetBauspardarlehensphase < gesamtAnnuitaetBauspardarlehensphase.size(); indexGesamtAnnuitaetBauspardarlehensphase++)
			{
				vorlaeufigeAnnuitaetBankdarlehen.add(new BetragDatum(gesamtAnnuitaetBauspardarlehensphase.get(indexGesamtAnnuitaetBauspardarlehensphase).getBetragswert() - annuitaetBauspardarlehen.get(indexGesamtAnnuitaetBauspardarlehensphase).getBetragswert(), annuitaetBauspardarlehen.get(indexGesamtAnnuitaetBauspardarlehensphase).getJahr()));
			}
			return vorlaeufigeAnnuitaetBankdarlehen;
		}

		//abschnittnr 15
		private void berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(Vertrag vertrag, IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen)
		{
			// Bank loan plan for the given yearly payments. It starts from the contract's bank
			// principal and runs one year past the Bauspar end year at the bank rate.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputBankdarlehensphase = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(output.getDarlehensStartjahr(), output.getBauspardarlehensEndjahr().addYears(1), vorlaeufigeAnnuitaetBankdarlehen, vertrag.getBankdarlehen(), input.getZinsBankdarlehen(), Zahlungsweise.Jahresende);
			for (int indexAlleJahreBankdarlehensphase = 0; indexAlleJahreBankdarlehensphase < outputBankdarlehensphase.size() - 1; indexAlleJahreBankdarlehensphase++)
			{
				vertrag.getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahresAnnuitaet(), outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getRestKapitalwert(), outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahresZinsen(), outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahresTilgung(), outputBankdarlehensphase.get(indexAlleJahreBankdarlehensphase).getJahr()));
			}
			// The last row, left out of the copied lists, supplies the balance that the bank phase
			// starts from. It must be set before the bank phase runs.
			vertrag.setRestTilgungssummeBankdarlehenBauspardarlehensEndjahr(outputBankdarlehensphase.get(outputBankdarlehensphase.size() - 1).getRestKapitalwert());
		}

		//abschnittnr 21
		private void berechneTilgungsplanFuerDieBankdarlehensphase()
		{
			// The contract without Riester and the notional contract get a plain level annuity on
			// their remaining balance. The mit-Riester contract is then built from the notional
			// one, so the notional contract must be computed before the last call.
			TilgungsplanBankdarlehensphase_berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(output.getBausparvertragOhneRiester());
			TilgungsplanBankdarlehensphase_berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(fiktiverBausparvertragMitRiester);
			TilgungsplanBankdarlehensphase_berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternativeMitRiester();
		}
		//abschnittnr 22
		private void TilgungsplanBankdarlehensphase_berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternative(Vertrag vertrag)
		{
			// Level annuity on the remaining bank balance at the Bauspar end year, running from
			// the year after the Bauspar end to one year past the loan end. The rows are appended
			// after the Bauspar-phase rows, so the bank lists cover the whole loan phase.
			OutputKapitalverrentung outputBankdarlehen = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getBauspardarlehensEndjahr().addYears(1), output.getDarlehensEndjahr().addYears(1), vertrag.getRestTilgungssummeBankdarlehenBauspardarlehensEndjahr(), input.getZinsBankdarlehen(), new decimal(0.0), false, output.getDarlehensEndjahr().addYears(1), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			for (int indexAlleJahreBankdarlehensphase = 0; indexAlleJahreBankdarlehensphase < outputBankdarlehen.getAlleJahre().size() - 1; indexAlleJahreBankdarlehensphase++)
			{
				vertrag.getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahresZahlungStatisch(), outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getRestKapitalwertStatisch(), outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahresZinsenStatisch(), outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahr()));
				vertrag.getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getKapitalverzehrStatisch(), outputBankdarlehen.getAlleJahre().get(indexAlleJahreBankdarlehensphase).getJahr()));
			}
		}

		//abschnittnr 23
		private void TilgungsplanBankdarlehensphase_berechneDieAnnuitaetZinslastTilgungUndResttilgungssummeDesBankdarlehensFuerBausparalternativeMitRiester()
		{
			// Builds the mit-Riester bank payments for the years after the Bauspar end. Each year
			// takes the notional contract's bank annuity plus that year's provisional tax saving
			// and allowance. A bank plan then runs on the mit-Riester remaining balance at the
			// Bauspar end year.
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehenAlleJahre = new ListJN<BetragDatum>();
			int indexDiffSteuerersparnisUndZulage = -1;
			for (int indexAnnuitaetBankdarlehenAlleJahre = 0; indexAnnuitaetBankdarlehenAlleJahre < fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().size(); indexAnnuitaetBankdarlehenAlleJahre++)
			{
				// The notional contract's bank lists hold both loan phases, so only years from the
				// year after the Bauspar end to the loan end year are used.
				if (fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().get(indexAnnuitaetBankdarlehenAlleJahre).getJahr() >= output.getBauspardarlehensEndjahr().addYears(1).getYear() && fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().get(indexAnnuitaetBankdarlehenAlleJahre).getJahr() <= output.getDarlehensEndjahr().getYear())
				{
					// The subsidy index is searched once at the first bank-phase year and then
					// stepped by one per year. This assumes one entry per consecutive year in the
					// subsidy lists.
					if (indexDiffSteuerersparnisUndZulage == -1)
					{
						indexDiffSteuerersparnisUndZulage = getIndexOfJear(output.getVorlaeufigeSteuerersparnisAlleJahre(), fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().get(indexAnnuitaetBankdarlehenAlleJahre).getJahr());
					}
					else
					{
						++indexDiffSteuerersparnisUndZulage;
					}
					// Example: a notional bank annuity of 8,000 plus a tax saving of 300 plus an
					// allowance of 175 gives 8,475.
					decimal annuitaetBasis = fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().get(indexAnnuitaetBankdarlehenAlleJahre).getBetragswert() + output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexDiffSteuerersparnisUndZulage).getBetragswert() + output.getVorlaeufigeZulagen().get(indexDiffSteuerersparnisUndZulage).getBetragswert();
					vorlaeufigeAnnuitaetBankdarlehenAlleJahre.add(new BetragDatum(annuitaetBasis, fiktiverBausparvertragMitRiester.getAnnuitaetBankdarlehenAlleJahre().get(indexAnnuitaetBankdarlehenAlleJahre).getJahr()));
				}
			}
			// A zero payment for the year after the loan end makes the payment list reach the end
			// year passed to the plan below.
			vorlaeufigeAnnuitaetBankdarlehenAlleJahre.add(new BetragDatum(new decimal(0), output.getDarlehensEndjahr().getYear() + 1));

			// The starting capital is the mit-Riester contract's own remaining bank balance at the
			// Bauspar end, set while its Bauspar-phase bank plan ran. It is not the notional
			// contract's balance.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputBankdarlehen = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(output.getBauspardarlehensEndjahr().addYears(1), output.getDarlehensEndjahr().addYears(1), vorlaeufigeAnnuitaetBankdarlehenAlleJahre, output.getBausparvertragMitRiester().getRestTilgungssummeBankdarlehenBauspardarlehensEndjahr(), input.getZinsBankdarlehen(), Zahlungsweise.Jahresende);
			for (int indexAlleJahreBankdarlehensphase = 0; indexAlleJahreBankdarlehensphase < outputBankdarlehen.size() - 1; indexAlleJahreBankdarlehensphase++)
			{
				output.getBausparvertragMitRiester().getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahresAnnuitaet(), outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahr()));
				output.getBausparvertragMitRiester().getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getRestKapitalwert(), outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahr()));
				output.getBausparvertragMitRiester().getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahresZinsen(), outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahr()));
				output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahresTilgung(), outputBankdarlehen.get(indexAlleJahreBankdarlehensphase).getJahr()));
			}
		}

		//abschnittnr 16
		private void berechneTilgungsplanBeiAlternativeRiesterRentenVertrag()
		{
			// The RiesterRentenVertrag has only a bank loan. A level annuity on it over the whole
			// loan phase serves as the unsubsidised reference payment.
			OutputKapitalverrentung outputBankdarlehensphase = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), output.getRiesterRentenVertrag().getBankdarlehen(), input.getZinsBankdarlehen(), new decimal(0.0), false, output.getDarlehensEndjahr(), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			IListJN<BetragDatum> vorlaeufigeAnnuitaet = new ListJN<BetragDatum>();
			// Positions the subsidy index at the first row's year. The index is advanced for every
			// row, including rows outside the loan phase, so it stays paired with the row being
			// read.
			int indexOfSteuerersparnis = getIndexOfJear(output.getVorlaeufigeSteuerersparnisAlleJahre(), outputBankdarlehensphase.getAlleJahre().get(0).getJahr());
			for (int indexOutputAlleJahre = 0; indexOutputAlleJahre < outputBankdarlehensphase.getAlleJahre().size(); indexOutputAlleJahre++)
			{
				if (outputBankdarlehensphase.getAlleJahre().get(indexOutputAlleJahre).getJahr() >= output.getDarlehensStartjahr().getYear() && outputBankdarlehensphase.getAlleJahre().get(indexOutputAlleJahre).getJahr() <= output.getDarlehensEndjahr().getYear())
				{
					// Example: a level annuity of 7,000 + tax saving 300 + allowance 175 = 7,475
					// is paid in that year. The allowance list is read with the tax-saving index,
					// so both must share one year layout.
					decimal annuitaetOhneZulagenUndSteuerersparnis = outputBankdarlehensphase.getAlleJahre().get(indexOutputAlleJahre).getJahresZahlungStatisch() + output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexOfSteuerersparnis).getBetragswert() + output.getVorlaeufigeZulagen().get(indexOfSteuerersparnis).getBetragswert();
					vorlaeufigeAnnuitaet.add(new BetragDatum(annuitaetOhneZulagenUndSteuerersparnis, outputBankdarlehensphase.getAlleJahre().get(indexOutputAlleJahre).getJahr()));
				}

				++indexOfSteuerersparnis;
			}

			// The plan is rerun on the subsidised payments with the same principal and rate. Its
			// rows, except the final one, become the contract's bank tables.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputBankdarlehen = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(output.getDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), vorlaeufigeAnnuitaet, output.getRiesterRentenVertrag().getBankdarlehen(), input.getZinsBankdarlehen(), Zahlungsweise.Jahresende);

			for (int indexOutputBankdarlehen = 0; indexOutputBankdarlehen < outputBankdarlehen.size() - 1; indexOutputBankdarlehen++)
			{
				output.getRiesterRentenVertrag().getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresAnnuitaet(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				output.getRiesterRentenVertrag().getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getRestKapitalwert(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				output.getRiesterRentenVertrag().getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresZinsen(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				output.getRiesterRentenVertrag().getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresTilgung(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
			}
		}

		//abschnittnr 17
		private void berechneTilgungsplanBeiAlternativeKombiDarlehen()
		{
			// Each Kombi variant takes its Bauspar phase from the Bausparvertrag with the same
			// Riester choice. The Finanzierungs-Bausparvertrag is set up next and the bank loan
			// last, because the bank loan amount and payments depend on it.
			berechneTilgungsplanBauspardarlehensphase(output.getBausparvertragOhneRiester(), output.getKombiDarlehenOhneRiester());
			berechneTilgungsplanBauspardarlehensphase(output.getBausparvertragMitRiester(), output.getKombiDarlehenMitRiester());
			berechneAnsparundTilgungsplanFinanzierungsbausparvertrags();
			berechneTilgungsplanDesBankdarlehens();
		}

		//abschnittnr 18
		private void berechneTilgungsplanBauspardarlehensphase(Vertrag vertrag, Vertrag kombiVertrag)
		{
			IListJN<BetragDatum> vorlaeufigeKombiRueckzahlung = new ListJN<BetragDatum>();
			for (int indexJahreDarlehensphase = output.getDarlehensStartjahr().getYear(); indexJahreDarlehensphase <= output.getBauspardarlehensEndjahr().getYear(); indexJahreDarlehensphase++)
			{
				// The yearly Kombi repayment is fixed at the Bausparsumme times the repayment
				// rate. For example, 50,000 × 0.06 = 3,000 is paid each year from the loan start
				// to the Bauspar end year inclusive.
				vorlaeufigeKombiRueckzahlung.add(new BetragDatum(vertrag.getBausparsumme() * input.getRueckzahlungsrate(), indexJahreDarlehensphase));
			}
			// The plan amortises the Bauspar loan, not the Bausparsumme, with those fixed payments
			// at the Bauspar loan rate.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputTilgungsplan = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(output.getDarlehensStartjahr(), output.getBauspardarlehensEndjahr().addYears(1), vorlaeufigeKombiRueckzahlung, vertrag.getBauspardarlehen(), input.getZinsDarlehensphaseBausparvertrag(), Zahlungsweise.Jahresende);
			// Unlike the other copy loops, this one keeps every row including the last. It also
			// totals the annuities into SummeAnnuitaetBauspardarlehen.
			for (int indexOutputTilgungsplan = 0; indexOutputTilgungsplan < outputTilgungsplan.size(); indexOutputTilgungsplan++)
			{
				kombiVertrag.getAnnuitaetBauspardarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresAnnuitaet(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				kombiVertrag.getRestTilgungssummeBauspardarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getRestKapitalwert(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				kombiVertrag.getZinslastBauspardarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresZinsen(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				kombiVertrag.getTilgungBauspardarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresTilgung(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				kombiVertrag.setSummeAnnuitaetBauspardarlehen(kombiVertrag.getSummeAnnuitaetBauspardarlehen() + outputTilgungsplan.get(indexOutputTilgungsplan).getJahresAnnuitaet());
			}
		}

		//abschnittnr 19
		private void berechneAnsparundTilgungsplanFinanzierungsbausparvertrags()
		{
			// The saved capital must be computed first, because it sets FinanzierungsBausparsumme
			// and FinanzierungsBauspardarlehen. The loan plan and the interest-only loan below
			// both read those values.
			berechneDenAngespartenKapitalwertFinanzierungsbausparvertragsbeiZuteilung();
			berechneDieAnnuitaetZinslastTilgungResttilgungssummedesFinanzierungsbauspardarlehens(output.getKombiDarlehenOhneRiester());
			berechneDieAnnuitaetZinslastTilgungResttilgungssummedesFinanzierungsbauspardarlehens(output.getKombiDarlehenMitRiester());
			berechneDieZinslastKombiFestdarlehns_Finanzierungsbausparvertrag(output.getKombiDarlehenOhneRiester());
			berechneDieZinslastKombiFestdarlehns_Finanzierungsbausparvertrag(output.getKombiDarlehenMitRiester());
		}

		//abschnittnr 20
		private void berechneDenAngespartenKapitalwertFinanzierungsbausparvertragsbeiZuteilung()
		{
			// One savings entry is recorded for each year from the loan start up to, but
			// excluding, the start year of the Finanzierungs-Bauspar loan. Both Kombi variants
			// receive an entry every year.
			for (int indexAnzahlDerJahreBisZuteilung = output.getDarlehensStartjahr().getYear(); indexAnzahlDerJahreBisZuteilung < output.getFinanzierungsbausparDarlehensStartjahr().getYear(); indexAnzahlDerJahreBisZuteilung++)
			{
				bestimmeSparleistungVerteiljahreAbschlussgebuehrFinanzierungsbausparvertrags(indexAnzahlDerJahreBisZuteilung);
			}
			// Fees are spread over one year without Riester and over the configured number of
			// years with Riester. These values must be set before the Eigenkapitalwert calculation
			// reads them.
			output.getKombiDarlehenOhneRiester().setAnzahlVerteiljahreFinanzierungsbausparvertrag(1);
			output.getKombiDarlehenMitRiester().setAnzahlVerteiljahreFinanzierungsbausparvertrag(input.getAnzahlVerteiljahreRiesterBausparvertrag());
			berechneDenEigenkapitalwertFinanzierungsbausparvertrag(output.getKombiDarlehenOhneRiester());
			berechneDenEigenkapitalwertFinanzierungsbausparvertrag(output.getKombiDarlehenMitRiester());
		}

		//abschnittnr 20a
		private void bestimmeSparleistungVerteiljahreAbschlussgebuehrFinanzierungsbausparvertrags(int jahr)
		{
			decimal sparleistung;
			// Yearly savings into the Finanzierungs-Bausparvertrag for both Kombi variants. With
			// Riester the amount is always the year's provisional Riester saving plus the
			// surcharge. Without Riester and with AnsparDauer zero, the previous year's allowance
			// and tax saving are subtracted, except in the Ansparstartjahr. Example: a saving of
			// 2,100, previous allowance 175, previous tax saving 300 and surcharge 50 give 1,675
			// without Riester and 2,150 with Riester.
			if (input.getAnsparDauer() == 0)
			{
				if (jahr == input.getAnsparStartjahr().getYear())
				{
					// The Ansparstartjahr takes the saving without any deduction.
					sparleistung = ListHelper.getJahresWertBetragDatum(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), jahr);
				}
				else
				{
					sparleistung = ListHelper.getJahresWertBetragDatum(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), jahr) - ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeZulagen(), jahr - 1) - ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeSteuerersparnisAlleJahre(), jahr - 1);
				}
				sparleistung += input.getZuschlagSparleistungFinanzierungsbausparvertrag();
			}
			else
			{ //nur für Refinanzierung
				sparleistung = ListHelper.getJahresWertBetragDatum(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), jahr) + input.getZuschlagSparleistungFinanzierungsbausparvertrag();
			}
			output.getKombiDarlehenOhneRiester().getSparleistungFinanzierungsbausparAnsparphaseAlleJahre().add(new BetragDatum(sparleistung, jahr));

			output.getKombiDarlehenMitRiester().getSparleistungFinanzierungsbausparAnsparphaseAlleJahre().add(new BetragDatum(ListHelper.getJahresWertBetragDatum(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), jahr) + input.getZuschlagSparleistungFinanzierungsbausparvertrag(), jahr));
		}

		//abschnittnr 20c
		private void berechneDenEigenkapitalwertFinanzierungsbausparvertrag(Vertrag vertrag)
		{
			// Runs the savings contract from the loan start to the year before the Finanzierungs
			// loan starts, using the yearly savings recorded above. The results set the contract
			// sum, loan, fee, allocation ratio and BausparzinsenNachKosten on the contract.
			OutputBausparvertrag outputBausparvertrag = FinancialRechner.getBausparvertrag(output.getDarlehensStartjahr(), output.getFinanzierungsbausparDarlehensStartjahr().addYears(-1), vertrag.getSparleistungFinanzierungsbausparAnsparphaseAlleJahre(), input.getZinsAnsparphaseFinanzierungsbausparvertrag(), input.getQuoteBausparabschlussgebuehr(), vertrag.getAnzahlVerteiljahreFinanzierungsbausparvertrag(), input.getMindestZuteilungsQuoteFinanzierungsbausparvertrag(), Zahlungsweise.Jahresende, input.getFinanzierungsbausparAnsparDauer());
			// The last row of the yearly capital list is skipped; the end value is stored
			// separately below.
			for (int indexEKWertFinanzierungsbausparvertrAlleJahre = 0; indexEKWertFinanzierungsbausparvertrAlleJahre < outputBausparvertrag.getEigenKapitalwertAnsparjahrAlleJahre().size() - 1; indexEKWertFinanzierungsbausparvertrAlleJahre++)
			{
				vertrag.getEigenkapitalwertAnsparAlleJahre().add(new BetragDatum(outputBausparvertrag.getEigenKapitalwertAnsparjahrAlleJahre().get(indexEKWertFinanzierungsbausparvertrAlleJahre).getBetragswert(), outputBausparvertrag.getEigenKapitalwertAnsparjahrAlleJahre().get(indexEKWertFinanzierungsbausparvertrAlleJahre).getJahr()));
			}
			vertrag.setEigenkapitalwertAnsparEndjahr(outputBausparvertrag.getEigenKapitalwertAnsparEndjahr());
			vertrag.setFinanzierungsBausparsumme(outputBausparvertrag.getBausparsumme());
			vertrag.setFinanzierungsBauspardarlehen(outputBausparvertrag.getBauspardarlehen());
			vertrag.setFinanzierungsBausparabschlussgebuehr(outputBausparvertrag.getBausparabschlussgebuehr());
			vertrag.setZuteilungsQuote(outputBausparvertrag.getZuteilungsQuote());
			vertrag.setBausparzinsenNachKosten(outputBausparvertrag.getBausparzinsenNachKosten());
		}

		//abschnittnr 20b
		private void berechneDieAnnuitaetZinslastTilgungResttilgungssummedesFinanzierungsbauspardarlehens(Vertrag vertrag)
		{
			IListJN<BetragDatum> vorlaeufigeAnnuitaetFinanzierungsDarlehen = new ListJN<BetragDatum>();
			// A fixed payment of FinanzierungsBausparsumme times the repayment rate is set for
			// each year from the Finanzierungs loan start through the loan end year; the bound
			// excludes end year + 1. Example: 40,000 × 0.07 = 2,800.
			for (int indexBisEndeBeiEffektivemDarlehensendjahr = output.getFinanzierungsbausparDarlehensStartjahr().getYear(); indexBisEndeBeiEffektivemDarlehensendjahr < output.getDarlehensEndjahr().addYears(1).getYear(); indexBisEndeBeiEffektivemDarlehensendjahr++)
			{
				vorlaeufigeAnnuitaetFinanzierungsDarlehen.add(new BetragDatum(vertrag.getFinanzierungsBausparsumme() * input.getRueckzahlungsrateFinanzierungsbausparvertrag(), indexBisEndeBeiEffektivemDarlehensendjahr));
			}
			// Amortises FinanzierungsBauspardarlehen with those payments at its own rate. The
			// final row is dropped on copy.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputTilgungsplan = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(output.getFinanzierungsbausparDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), vorlaeufigeAnnuitaetFinanzierungsDarlehen, vertrag.getFinanzierungsBauspardarlehen(), input.getZinsDarlehensphaseFinanzierungsbausparvertrag(), Zahlungsweise.Jahresende);
			for (int indexOutputTilgungsplan = 0; indexOutputTilgungsplan < outputTilgungsplan.size() - 1; indexOutputTilgungsplan++)
			{
				vertrag.getAnnuitaetFinanzierungsbausparDarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresAnnuitaet(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				vertrag.getRestTilgungssummeFinanzierungsbausparDarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getRestKapitalwert(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				vertrag.getZinslastFinanzierungsbausparDarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresZinsen(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
				vertrag.getTilgungFinanzierungsbausparDarlehenAlleJahre().add(new BetragDatum(outputTilgungsplan.get(indexOutputTilgungsplan).getJahresTilgung(), outputTilgungsplan.get(indexOutputTilgungsplan).getJahr()));
			}
		}

		//abschnittnr 20d
		private void berechneDieZinslastKombiFestdarlehns_Finanzierungsbausparvertrag(Vertrag vertrag)
		{
			// Until the Finanzierungs loan starts, the Bausparsumme is carried as an interest-only
			// loan. Each year from the loan start to the year before pays
			// FinanzierungsBausparsumme times the fixed-loan rate, for example 40,000 × 0.04 =
			// 1,600.
			for (int indexBisEndeBeiEffektivemDarlehensendjahr = output.getDarlehensStartjahr().getYear(); indexBisEndeBeiEffektivemDarlehensendjahr < output.getFinanzierungsbausparDarlehensStartjahr().getYear(); indexBisEndeBeiEffektivemDarlehensendjahr++)
			{
				vertrag.getZinslastFestdarlehenAlleJahre().add(new BetragDatum(vertrag.getFinanzierungsBausparsumme() * input.getZinsFestdarlehen(), indexBisEndeBeiEffektivemDarlehensendjahr));
			}
		}

		//abschnittnr 24
		private void berechneTilgungsplanDesBankdarlehens()
		{
			// Bank loan amounts are set first. The ohne-Riester plan must run before the
			// mit-Riester plan, because the mit-Riester payments are derived from the ohne-Riester
			// bank annuities.
			berechneDasBankdarlehenFinanzierungsalternativenKombiDarlehenOhneRiester();
			berechneDasBankdarlehenFinanzierungsalternativenKombiDarlehenMitRiester();
			berechneDieAnnuitaetZinslastTilgungResttilgungsummeBankdarlehens_KombiDarlehenOhneRiester();
			berechneDieAnnuitaetZinslastTilgungResttilgungsummeBankdarlehens_KombiDarlehenMitRiester();
		}

		//abschnittnr 25
		private void berechneDasBankdarlehenFinanzierungsalternativenKombiDarlehenOhneRiester()
		{
			// The Kombi bank loan is the Bausparvertrag bank loan reduced by the Finanzierungs
			// Bausparsumme, for example 60,000 − 40,000 = 20,000. A larger Bausparsumme gives a
			// negative amount.
			output.getKombiDarlehenOhneRiester().setBankdarlehen(output.getBausparvertragOhneRiester().getBankdarlehen() - output.getKombiDarlehenOhneRiester().getFinanzierungsBausparsumme());
		}

		//abschnittnr 26
		private void berechneDasBankdarlehenFinanzierungsalternativenKombiDarlehenMitRiester()
		{
			output.getKombiDarlehenMitRiester().setBankdarlehen(output.getBausparvertragMitRiester().getBankdarlehen() - output.getKombiDarlehenMitRiester().getFinanzierungsBausparsumme());
		}

		//abschnittnr 27
		private void berechneDieAnnuitaetZinslastTilgungResttilgungsummeBankdarlehens_KombiDarlehenOhneRiester()
		{
			// First a level annuity over the whole loan phase at the initial bank rate, keeping
			// rows only up to the year before the Finanzierungs loan start.
			OutputKapitalverrentung outputBankdarlehen = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), output.getKombiDarlehenOhneRiester().getBankdarlehen(), input.getZinsBankdarlehen(), new decimal(0.0), false, output.getDarlehensEndjahr(), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			for (int indexOutputBankdarlehenOhneRiester = 0; indexOutputBankdarlehenOhneRiester < outputBankdarlehen.getAlleJahre().size() - 1; indexOutputBankdarlehenOhneRiester++)
			{
				// Later rows are not copied; the refinancing plan below supplies those years
				// instead.
				if (outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahr() <= output.getFinanzierungsbausparDarlehensStartjahr().addYears(-1).getYear())
				{
					output.getKombiDarlehenOhneRiester().getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahresZahlungStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahr()));
					output.getKombiDarlehenOhneRiester().getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getRestKapitalwertStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahr()));
					output.getKombiDarlehenOhneRiester().getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahresZinsenStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahr()));
					output.getKombiDarlehenOhneRiester().getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getKapitalverzehrStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenOhneRiester).getJahr()));
				}
			}

			// The row right after the kept ones, at an index equal to the count of kept rows,
			// supplies the balance to refinance. With one row per year from the loan start, that
			// is the Finanzierungs start year: a start of 2020 and a Finanzierungs start of 2030
			// keep 10 rows and read row 10. The remainder runs as a new level annuity at the rate
			// after the fixed period.
			outputBankdarlehen = FinancialRechner.getVerrentungEinesKapitalwertsAlleJahre(output.getFinanzierungsbausparDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), outputBankdarlehen.getAlleJahre().get(output.getKombiDarlehenOhneRiester().getRestTilgungssummeBankdarlehenAlleJahre().size()).getRestKapitalwertStatisch(), input.getZinsBankdarlehenNachFestschreibung(), new decimal(0.0), false, output.getDarlehensEndjahr(), true, Zahlungsweise.Jahresende, true, false, input.getUnterjaehrigeVerzinsungsart());
			for (int indexOutputBankdarlehenMitRiester = 0; indexOutputBankdarlehenMitRiester < outputBankdarlehen.getAlleJahre().size() - 1; indexOutputBankdarlehenMitRiester++)
			{
				output.getKombiDarlehenOhneRiester().getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahresZahlungStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahr()));
				output.getKombiDarlehenOhneRiester().getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getRestKapitalwertStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahr()));
				output.getKombiDarlehenOhneRiester().getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahresZinsenStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahr()));
				output.getKombiDarlehenOhneRiester().getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getKapitalverzehrStatisch(), outputBankdarlehen.getAlleJahre().get(indexOutputBankdarlehenMitRiester).getJahr()));
			}
		}

		//abschnittnr 28
		private void berechneDieAnnuitaetZinslastTilgungResttilgungsummeBankdarlehens_KombiDarlehenMitRiester()
		{
			// With Riester, the bank loan runs in two parts: up to the Finanzierungs start at the
			// initial rate, then to the loan end at the rate after the fixed period. Each part's
			// payments are derived from the ohne-Riester Kombi plan.
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen = getVorlaeufigeAnnuitaetBankdarlehenAlleJahre31(output.getDarlehensStartjahr(), output.getFinanzierungsbausparDarlehensStartjahr());
			berechneDieAnnuitaetZinslastTilgungResttilgungsumme(output.getDarlehensStartjahr(), output.getFinanzierungsbausparDarlehensStartjahr().addYears(1), vorlaeufigeAnnuitaetBankdarlehen, output.getKombiDarlehenMitRiester(), output.getKombiDarlehenMitRiester().getBankdarlehen(), input.getZinsBankdarlehen());
			// The balance is read from the last appended row before that row is removed from all
			// four lists. This keeps the lists aligned and lets the second plan, which starts at
			// the Finanzierungs start year, supply the rows from that year on.
			decimal restTilgungssummeBankdarlehenEndjahr = output.getKombiDarlehenMitRiester().getRestTilgungssummeBankdarlehenAlleJahre().get(output.getKombiDarlehenMitRiester().getRestTilgungssummeBankdarlehenAlleJahre().size() - 1).getBetragswert();
			output.getKombiDarlehenMitRiester().getAnnuitaetBankdarlehenAlleJahre().remove(output.getKombiDarlehenMitRiester().getAnnuitaetBankdarlehenAlleJahre().size() - 1);
			output.getKombiDarlehenMitRiester().getRestTilgungssummeBankdarlehenAlleJahre().remove(output.getKombiDarlehenMitRiester().getRestTilgungssummeBankdarlehenAlleJahre().size() - 1);
			output.getKombiDarlehenMitRiester().getZinslastBankdarlehenAlleJahre().remove(output.getKombiDarlehenMitRiester().getZinslastBankdarlehenAlleJahre().size() - 1);
			output.getKombiDarlehenMitRiester().getTilgungBankdarlehenAlleJahre().remove(output.getKombiDarlehenMitRiester().getTilgungBankdarlehenAlleJahre().size() - 1);
			// The second plan starts from the saved balance instead of the contract's bank
			// principal.
			vorlaeufigeAnnuitaetBankdarlehen = getVorlaeufigeAnnuitaetBankdarlehenAlleJahre32(output.getFinanzierungsbausparDarlehensStartjahr(), output.getDarlehensEndjahr());
			berechneDieAnnuitaetZinslastTilgungResttilgungsumme(output.getFinanzierungsbausparDarlehensStartjahr(), output.getDarlehensEndjahr().addYears(1), vorlaeufigeAnnuitaetBankdarlehen, output.getKombiDarlehenMitRiester(), restTilgungssummeBankdarlehenEndjahr, input.getZinsBankdarlehenNachFestschreibung());
		}
		//abschnittnr 31
		private IListJN<BetragDatum> getVorlaeufigeAnnuitaetBankdarlehenAlleJahre31(DateTimeJN startjahr, DateTimeJN endjahr)
		{
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen = new ListJN<BetragDatum>();
			// For each year before the Finanzierungs start, the mit-Riester bank payment is the
			// ohne-Riester Kombi's total outlay minus what the mit-Riester Kombi pays elsewhere.
			// The ohne-Riester total is its Bauspar annuity, fixed-loan interest, savings and bank
			// annuity; the mit-Riester side is its Bauspar annuity, fixed-loan interest, extra
			// repayment and savings surcharge. The ohne-Riester bank annuities must already exist.
			for (int indexJahre = startjahr.getYear(); indexJahre < endjahr.getYear(); indexJahre++)
			{
				decimal gesamtAnnuitaetBauspardarlehensphase = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getAnnuitaetBauspardarlehenAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal zinslastFestDarlehenFinanzierungsvertragsphase = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getZinslastFestdarlehenAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal sparleistungFinanzierungsvertragsphase = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getSparleistungFinanzierungsbausparAnsparphaseAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal darlehensLastBankdarlehenOhneRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getAnnuitaetBankdarlehenAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal darlehensLastBauspardarlehensphaseOhneRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenMitRiester().getAnnuitaetBauspardarlehenAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal zinslastFestDarlehenFinanzierungsvertragsphaseMitRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenMitRiester().getZinslastFestdarlehenAlleJahre(), indexJahre); //gesamt enthält Bauspardarlehen, Zinslast Festdarlehn, Sparleistung FinanzierungsbausparvertragsAnsparphase, BankdarlehensLeistung
				decimal zusatztilgungDesFinanzierungsbausparvertragsphase;
				// The extra repayment is the year's Riester saving when AnsparDauer is zero.
				// Otherwise it is the provisional net contribution, taken from the previous year
				// when subsidies arrive in the following year.
				if (input.getAnsparDauer() == 0)
				{ //oder Refiga
					zusatztilgungDesFinanzierungsbausparvertragsphase = ListHelper.getJahresWertBetragDatum(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), indexJahre);
				}
				else if (input.isRiesterFoerderungFolgejahr())
				{ //oder Refiga
					zusatztilgungDesFinanzierungsbausparvertragsphase = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigerNettobeitragAlleJahre(), indexJahre - 1);
				}
				else
				{
					zusatztilgungDesFinanzierungsbausparvertragsphase = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigerNettobeitragAlleJahre(), indexJahre);
				}


				// Example: 4,000 + 1,600 + 1,675 + 2,500 = 9,775, minus (3,800 + 1,600 + 2,100 +
				// 50 = 7,550), gives 2,225.
				decimal annuitaetBankdarlehen = gesamtAnnuitaetBauspardarlehensphase + zinslastFestDarlehenFinanzierungsvertragsphase + sparleistungFinanzierungsvertragsphase + darlehensLastBankdarlehenOhneRiester - (darlehensLastBauspardarlehensphaseOhneRiester + zinslastFestDarlehenFinanzierungsvertragsphaseMitRiester + zusatztilgungDesFinanzierungsbausparvertragsphase + input.getZuschlagSparleistungFinanzierungsbausparvertrag());
				vorlaeufigeAnnuitaetBankdarlehen.add(new BetragDatum(annuitaetBankdarlehen, indexJahre));
			}
			return vorlaeufigeAnnuitaetBankdarlehen;
		}
		//abschnittnr 32
		private IListJN<BetragDatum> getVorlaeufigeAnnuitaetBankdarlehenAlleJahre32(DateTimeJN startjahr, DateTimeJN endjahr)
		{
			IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen = new ListJN<BetragDatum>();
			// For each year from the Finanzierungs start through the loan end, the mit-Riester
			// bank payment is the ohne-Riester Finanzierungs and bank annuities minus the
			// mit-Riester Finanzierungs annuity net of tax saving and allowance. The subsidies
			// come from the previous year when they arrive in the following year.
			for (int indexJahre = startjahr.getYear(); indexJahre <= endjahr.getYear(); indexJahre++)
			{
				decimal darlehensLastFinanzierungsbausparDarlehenOhneRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getAnnuitaetFinanzierungsbausparDarlehenAlleJahre(), indexJahre); //bzw Bauspardl bei Variante Vergleichsalternative ohne Riester
				decimal darlehensLastBankdarlehenOhneRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenOhneRiester().getAnnuitaetBankdarlehenAlleJahre(), indexJahre); //bzw Bauspardl bei Variante Vergleichsalternative ohne Riester
				decimal darlehensLastFinanzierungsbausparDarlehenMitRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenMitRiester().getAnnuitaetFinanzierungsbausparDarlehenAlleJahre(), indexJahre);
				decimal steuerersparnis;
				decimal zulage;
				if (input.isRiesterFoerderungFolgejahr())
				{
					steuerersparnis = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeSteuerersparnisAlleJahre(), indexJahre - 1);
					zulage = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeZulagen(), indexJahre - 1);
				}
				else
				{
					steuerersparnis = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeSteuerersparnisAlleJahre(), indexJahre);
					zulage = ListHelper.getJahresWertBetragDatum(output.getVorlaeufigeZulagen(), indexJahre);
				}
				// Example: 4,000 + 1,500 − (4,200 − 300 − 175) = 5,500 − 3,725 = 1,775.
				decimal annuitaetBankdarlehen = darlehensLastFinanzierungsbausparDarlehenOhneRiester + darlehensLastBankdarlehenOhneRiester - (darlehensLastFinanzierungsbausparDarlehenMitRiester - steuerersparnis - zulage);
				vorlaeufigeAnnuitaetBankdarlehen.add(new BetragDatum(annuitaetBankdarlehen, indexJahre));
			}
			return vorlaeufigeAnnuitaetBankdarlehen;
		}

		//abschnittnr 29
		private void berechneDieAnnuitaetZinslastTilgungResttilgungsumme(DateTimeJN startjahr, DateTimeJN endjahr, IListJN<BetragDatum> vorlaeufigeAnnuitaetBankdarlehen, Vertrag vertrag, decimal kaptialwertbeginnjahr, decimal zins)
		{
			// Builds a bank plan for the given payments, start capital and rate. Every row but the
			// last is appended to the contract's four bank lists.
			IListJN<OutputTilgungsplanEinerAnnuitaet> outputBankdarlehen = FinancialRechner.getTilgungsplanEinerAnnuitaetAlleJahre(startjahr, endjahr, vorlaeufigeAnnuitaetBankdarlehen, kaptialwertbeginnjahr, zins, Zahlungsweise.Jahresende);
			for (int indexOutputBankdarlehen = 0; indexOutputBankdarlehen < outputBankdarlehen.size() - 1; indexOutputBankdarlehen++)
			{
				vertrag.getAnnuitaetBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresAnnuitaet(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				vertrag.getRestTilgungssummeBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getRestKapitalwert(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				vertrag.getZinslastBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresZinsen(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
				vertrag.getTilgungBankdarlehenAlleJahre().add(new BetragDatum(outputBankdarlehen.get(indexOutputBankdarlehen).getJahresTilgung(), outputBankdarlehen.get(indexOutputBankdarlehen).getJahr()));
			}
		}

		//abschnittnr 50
		private void berechneRiesterFoerderung()
		{
			// The yearly subsidy shares must come before the saved interest, because
			// WohnRiesterFoerderung adds the subsidy total to the saved interest for the three
			// Riester variants.
			berechneDieRiesterFoerderungZulagenUndSteuerersparnis();
			berechneDieErspartenDarlehenszinsen();
			berechneWohnriesterFoerderung(output.getBausparvertragMitRiester());
			berechneWohnriesterFoerderung(output.getRiesterRentenVertrag());
			berechneWohnriesterFoerderung(output.getKombiDarlehenMitRiester());
		}

		//abschnittnr 41
		private void berechneDieRiesterFoerderungZulagenUndSteuerersparnis()
		{
			// For each loan-phase year, the total principal repaid is Bauspar plus bank principal
			// up to the Bauspar end year, and bank principal only afterwards. Both Bausparvertrag
			// variants use the same index, so their lists must share one year layout.
			for (int indexTilgungsRiesterFaktor = 0; indexTilgungsRiesterFaktor < output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().size(); indexTilgungsRiesterFaktor++)
			{
				if (output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getJahr() >= output.getDarlehensStartjahr().getYear() && output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getJahr() <= output.getDarlehensEndjahr().getYear())
				{
					decimal tilgungBasisMitRiester;
					decimal tilgungBasisOhneRiester;
					if (output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
					{ //nur in der Bauspardarlehensphase bei Bauspardarlehen

						tilgungBasisMitRiester = output.getBausparvertragMitRiester().getTilgungBauspardarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert() + output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert();
						tilgungBasisOhneRiester = output.getBausparvertragOhneRiester().getTilgungBauspardarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert() + output.getBausparvertragOhneRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert();
					}
					else
					{ //in der Bankdarlehensphase direkt Bankdaralehen
						tilgungBasisMitRiester = output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert();
						tilgungBasisOhneRiester = output.getBausparvertragOhneRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert();
					}

					output.getBausparvertragMitRiester().getSummeTilgungAlleJahre().add(new BetragDatum(tilgungBasisMitRiester, output.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getJahr()));
					output.getBausparvertragOhneRiester().getSummeTilgungAlleJahre().add(new BetragDatum(tilgungBasisOhneRiester, output.getBausparvertragOhneRiester().getTilgungBankdarlehenAlleJahre().get(indexTilgungsRiesterFaktor).getJahr()));
				}
			}
			// The RiesterRentenVertrag has only a bank loan, so its bank principal list serves as
			// its total principal.
			output.getRiesterRentenVertrag().setSummeTilgungAlleJahre(output.getRiesterRentenVertrag().getTilgungBankdarlehenAlleJahre());
			bestimmeDasLetzteJahrDerTilgung(output.getBausparvertragMitRiester());
			bestimmeDasLetzteJahrDerTilgung(output.getRiesterRentenVertrag());
			// The factor lists are built before the allowance, tax-saving and savings sums, which
			// are scaled by them. The subsidy total needs the allowance and tax lists, and the
			// net-contribution and own-loan sums need those totals.
			berechneDenTilgungsRiesterFaktor();
			berechneDieSummeDerZulagenFuerDieWohnRiesterAlternativen();
			berechneDieSummeDerSteuerersparnisFuerDieWohnRiesterAlternativen();
			berechneDieSummeDerRiesterFoerderungFuerDieWohnRiesterAlternativen();
			berechneDieSummeDerRiesterSparleistungFuerDieWohnRiesterAlternativen();
			berechneDieSummeDerRiesterNettobeitraegeFuerDieWohnRiesterAlternativen();
			berechneDieDarlehensssummeDieAusEigenerLeistungFinanziertWerdenMuss();
		}

		//abschnittnr 42
		private void berechneDenTilgungsRiesterFaktor()
		{
			// For each Riester savings year inside the loan phase, the factor is the share of that
			// year's saving covered by principal repaid, capped at 1. Example: principal of 1,500
			// against a saving of 2,100 gives about 0.714, while principal of 3,000 gives 1. A
			// zero saving gives factor 0 and avoids the division. All three factor lists get one
			// entry per such year, so later loops index them together.
			int indexOldTilgungsBauspardarlehen = -1;
			int indexOldSummeDerTilgung = -1;
			for (int indexOfSparleistungTilgungsRiesterFaktor = 0; indexOfSparleistungTilgungsRiesterFaktor < output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().size(); indexOfSparleistungTilgungsRiesterFaktor++)
			{
				if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getJahr() >= output.getDarlehensStartjahr().getYear() && output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getJahr() <= output.getDarlehensEndjahr().getYear())
				{
					int jahr = output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getJahr();
					// Both tracked indexes start with a year search and then advance one step per
					// year. The principal-sum index found here is also used for the
					// RiesterRentenVertrag list.
					int indexOfSummeDerTilgung = getIndexOfJear(output.getBausparvertragMitRiester().getSummeTilgungAlleJahre(), jahr, indexOldSummeDerTilgung);
					indexOldTilgungsBauspardarlehen = getIndexOfJear(output.getBausparvertragMitRiester().getTilgungBauspardarlehenAlleJahre(), jahr, indexOldTilgungsBauspardarlehen);
					indexOldSummeDerTilgung = getIndexOfJear(output.getRiesterRentenVertrag().getSummeTilgungAlleJahre(), jahr, indexOldSummeDerTilgung);
					decimal tilgungsRiesterFaktor = new decimal(0);
					if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getBetragswert() != new decimal(0))
					{
						// In the Bauspar phase, the mit-Riester factor counts only Bauspar
						// principal; afterwards it counts the total principal.
						if (jahr <= output.getBauspardarlehensEndjahr().getYear())
						{ //nur in der Bauspardarlehensphase bei Bauspardarlehen
							// indexOldTilgungsBauspardarlehen is advanced every year, including
							// after the Bauspar phase, so it stays in step with the year.
							tilgungsRiesterFaktor = Math.Min(output.getBausparvertragMitRiester().getTilgungBauspardarlehenAlleJahre().get(indexOldTilgungsBauspardarlehen).getBetragswert() / output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getBetragswert(), new decimal(1.0));
						}
						else
						{
							tilgungsRiesterFaktor = Math.Min(output.getBausparvertragMitRiester().getSummeTilgungAlleJahre().get(indexOfSummeDerTilgung).getBetragswert() / output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getBetragswert(), new decimal(1.0));
						}
						output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().add(new BetragDatum(tilgungsRiesterFaktor, jahr));
						// The RiesterRentenVertrag factor always uses its total principal, which
						// is its bank principal.
						output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().add(new BetragDatum(Math.Min(output.getRiesterRentenVertrag().getSummeTilgungAlleJahre().get(indexOfSummeDerTilgung).getBetragswert() / output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexOfSparleistungTilgungsRiesterFaktor).getBetragswert(), new decimal(1.0)), jahr));
					}
					else
					{
						output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().add(new BetragDatum(tilgungsRiesterFaktor, jahr));
						output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().add(new BetragDatum(new decimal(0), jahr));
					}
					// The Kombi factor is 1 through the effective Finanzierungs loan end year and
					// 0 after it, regardless of the saving.
					if (jahr <= output.getFinanzierungsbausparDarlehensEndjahrEffektiv().getYear())
					{
						output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().add(new BetragDatum(new decimal(1.0), jahr));
					}
					else
					{
						output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().add(new BetragDatum(new decimal(0), jahr));
					}
				}
			}
		}

		//abschnittnr 43
		private void berechneDieSummeDerZulagenFuerDieWohnRiesterAlternativen()
		{
			// With no factors there is nothing to allocate. Otherwise, each year's provisional
			// allowance is allocated to the three Riester variants by their factors and totalled
			// overall and per phase.
			if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size() == 0)
			{
				return;
			}
			// The allowance index starts at the first factor year and steps by one per loop pass.
			int indexVorlaeufigeZulagenUndSteuerersparnis = getIndexOfJear(output.getVorlaeufigeZulagen(), output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(0).getJahr());
			for (int indexTilgungsRiesterFaktor = 0; indexTilgungsRiesterFaktor < output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size(); indexTilgungsRiesterFaktor++)
			{
				decimal basisZulageBauspardarlehensphaseOhneRiester;
				//Bauspardarlehensphase
				if (!input.isRiesterFoerderungFolgejahr())
				{
					basisZulageBauspardarlehensphaseOhneRiester = output.getVorlaeufigeZulagen().get(indexVorlaeufigeZulagenUndSteuerersparnis).getBetragswert();
				}
				else
				{
					if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexVorlaeufigeZulagenUndSteuerersparnis).getJahr() == input.getAnsparStartjahr().getYear())
					{
						basisZulageBauspardarlehensphaseOhneRiester = new decimal(0);
					}
					else
					{
						basisZulageBauspardarlehensphaseOhneRiester = output.getVorlaeufigeZulagen().get(indexVorlaeufigeZulagenUndSteuerersparnis - 1).getBetragswert();
					}
				}

				// Example: an allowance of 175 times a factor of 0.5 gives 87.50. This is added to
				// the total and, depending on the year, to the Bauspar-phase or bank-phase sum.
				decimal zumBilanzierungFaktor = basisZulageBauspardarlehensphaseOhneRiester * output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getBausparvertragMitRiester().setSummeZulagenDarlehensphase(output.getBausparvertragMitRiester().getSummeZulagenDarlehensphase() + zumBilanzierungFaktor);
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					// Reads back the value just appended at the factor index, which matches only
					// while the list started empty.
					output.getBausparvertragMitRiester().setSummeZulagenBauspardarlehensphase(output.getBausparvertragMitRiester().getSummeZulagenBauspardarlehensphase() + output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeZulagenBankdarlehensphase(output.getBausparvertragMitRiester().getSummeZulagenBankdarlehensphase() + output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				// The RiesterRentenVertrag always uses the same-year allowance, whatever the
				// following-year setting.
				zumBilanzierungFaktor = output.getVorlaeufigeZulagen().get(indexVorlaeufigeZulagenUndSteuerersparnis).getBetragswert() * output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getRiesterRentenVertrag().setSummeZulagenDarlehensphase(output.getRiesterRentenVertrag().getSummeZulagenDarlehensphase() + zumBilanzierungFaktor);
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeZulagenBauspardarlehensphase(output.getRiesterRentenVertrag().getSummeZulagenBauspardarlehensphase() + output.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeZulagenBankdarlehensphase(output.getRiesterRentenVertrag().getSummeZulagenBankdarlehensphase() + output.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}

				decimal basisZulageFinanzierungsbausparphase;
				if (!input.isRiesterFoerderungFolgejahr())
				{
					basisZulageFinanzierungsbausparphase = output.getVorlaeufigeZulagen().get(indexVorlaeufigeZulagenUndSteuerersparnis).getBetragswert();
				}
				else
				{
					if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexVorlaeufigeZulagenUndSteuerersparnis).getJahr() == input.getAnsparStartjahr().getYear())
					{
						basisZulageFinanzierungsbausparphase = new decimal(0);
					}
					else
					{
						basisZulageFinanzierungsbausparphase = output.getVorlaeufigeZulagen().get(indexVorlaeufigeZulagenUndSteuerersparnis - 1).getBetragswert();
					}
				}

				// The Kombi variant uses the same base rule with its own factor and keeps only the
				// overall sum.
				zumBilanzierungFaktor = basisZulageFinanzierungsbausparphase * output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getKombiDarlehenMitRiester().getZulagenDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getKombiDarlehenMitRiester().setSummeZulagenDarlehensphase(output.getKombiDarlehenMitRiester().getSummeZulagenDarlehensphase() + zumBilanzierungFaktor);
				indexVorlaeufigeZulagenUndSteuerersparnis++;
			}
		}

		//abschnittnr 43
		private void berechneDieSummeDerSteuerersparnisFuerDieWohnRiesterAlternativen()
		{
			if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size() == 0)
			{
				return;
			}
			// Same allocation as for allowances, applied to the provisional tax-savings list with
			// its own stepping index.
			int indexVorlaeufigeZulagen = getIndexOfJear(output.getVorlaeufigeSteuerersparnisAlleJahre(), output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(0).getJahr());
			for (int indexTilgungsRiesterFaktor = 0; indexTilgungsRiesterFaktor < output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size(); indexTilgungsRiesterFaktor++)
			{
				decimal basissteuerersparnis;
				if (!input.isRiesterFoerderungFolgejahr())
				{
					basissteuerersparnis = output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexVorlaeufigeZulagen).getBetragswert();
				}
				else
				{
					if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexVorlaeufigeZulagen).getJahr() == input.getAnsparStartjahr().getYear())
					{
						basissteuerersparnis = new decimal(0);
					}
					else
					{
						basissteuerersparnis = output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexVorlaeufigeZulagen - 1).getBetragswert();
					}
				}
				// Example: a tax saving of 300 times a factor of 0.714 gives 214.20.
				decimal zumBilanzierungFaktor = basissteuerersparnis * output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getBausparvertragMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getBausparvertragMitRiester().setSummeSteuerersparnisDarlehensphase(output.getBausparvertragMitRiester().getSummeSteuerersparnisDarlehensphase() + zumBilanzierungFaktor);
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeSteuerersparnisBauspardarlehensphase(output.getBausparvertragMitRiester().getSummeSteuerersparnisBauspardarlehensphase() + output.getBausparvertragMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeSteuerersparnisBankdarlehensphase(output.getBausparvertragMitRiester().getSummeSteuerersparnisBankdarlehensphase() + output.getBausparvertragMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				// As with allowances, the RiesterRentenVertrag takes the same-year tax saving
				// regardless of the following-year setting.
				zumBilanzierungFaktor = output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexVorlaeufigeZulagen).getBetragswert() * output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getRiesterRentenVertrag().getSteuerersparnisDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getRiesterRentenVertrag().setSummeSteuerersparnisDarlehensphase(output.getRiesterRentenVertrag().getSummeSteuerersparnisDarlehensphase() + zumBilanzierungFaktor);
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeSteuerersparnisBauspardarlehensphase(output.getRiesterRentenVertrag().getSummeSteuerersparnisBauspardarlehensphase() + output.getRiesterRentenVertrag().getSteuerersparnisDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeSteuerersparnisBankdarlehensphase(output.getRiesterRentenVertrag().getSummeSteuerersparnisBankdarlehensphase() + output.getRiesterRentenVertrag().getSteuerersparnisDarlehensphaseAlleJahre().get(indexTilgungsRiesterFaktor).getBetragswert());
				}

				decimal basissteurerersparnisFinanzierung;
				if (!input.isRiesterFoerderungFolgejahr())
				{
					basissteurerersparnisFinanzierung = output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexVorlaeufigeZulagen).getBetragswert();
				}
				else
				{
					if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexVorlaeufigeZulagen).getJahr() == input.getAnsparStartjahr().getYear())
					{
						basissteurerersparnisFinanzierung = new decimal(0);
					}
					else
					{
						basissteurerersparnisFinanzierung = output.getVorlaeufigeSteuerersparnisAlleJahre().get(indexVorlaeufigeZulagen - 1).getBetragswert();
					}
				}

				zumBilanzierungFaktor = basissteurerersparnisFinanzierung * output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getKombiDarlehenMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().add(new BetragDatum(zumBilanzierungFaktor, output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getKombiDarlehenMitRiester().setSummeSteuerersparnisDarlehensphase(output.getKombiDarlehenMitRiester().getSummeSteuerersparnisDarlehensphase() + zumBilanzierungFaktor);
				indexVorlaeufigeZulagen++;
			}
		}

		//abschnittnr 43
		private void berechneDieSummeDerRiesterFoerderungFuerDieWohnRiesterAlternativen()
		{
			// Adds the allowance and tax-saving shares at each index for each Riester variant. The
			// year tests use the mit-Riester Bausparvertrag's years for all three variants; these
			// years match because all the lists were appended with the same years in the factor
			// loop. Kombi also sums the years within the Finanzierungs loan span.
			for (int indexZulagenDarlehensphase = 0; indexZulagenDarlehensphase < output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().size(); indexZulagenDarlehensphase++)
			{
				decimal summeZulagenSteuerersparnisMitRiester = output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert() + output.getBausparvertragMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert();
				output.getBausparvertragMitRiester().getRiesterFoerderungDarlehensphaseAlleJahre().add(new BetragDatum(summeZulagenSteuerersparnisMitRiester, output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr()));
				output.getBausparvertragMitRiester().setSummeRiesterFoerderungDarlehensphase(output.getBausparvertragMitRiester().getSummeRiesterFoerderungDarlehensphase() + summeZulagenSteuerersparnisMitRiester);
				if (output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeRiesterFoerderungBauspardarlehensphase(output.getBausparvertragMitRiester().getSummeRiesterFoerderungBauspardarlehensphase() + summeZulagenSteuerersparnisMitRiester);
				}
				if (output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeRiesterFoerderungBankdarlehensphase(output.getBausparvertragMitRiester().getSummeRiesterFoerderungBankdarlehensphase() + summeZulagenSteuerersparnisMitRiester);
				}
				decimal summeZulagenSteuerersparnisOhneRiester = output.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert() + output.getRiesterRentenVertrag().getSteuerersparnisDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert();
				output.getRiesterRentenVertrag().getRiesterFoerderungDarlehensphaseAlleJahre().add(new BetragDatum(summeZulagenSteuerersparnisOhneRiester, output.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr()));
				output.getRiesterRentenVertrag().setSummeRiesterFoerderungDarlehensphase(output.getRiesterRentenVertrag().getSummeRiesterFoerderungDarlehensphase() + summeZulagenSteuerersparnisOhneRiester);
				if (output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeRiesterFoerderungBauspardarlehensphase(output.getRiesterRentenVertrag().getSummeRiesterFoerderungBauspardarlehensphase() + summeZulagenSteuerersparnisOhneRiester);
				}
				if (output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() > output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeRiesterFoerderungBankdarlehensphase(output.getRiesterRentenVertrag().getSummeRiesterFoerderungBankdarlehensphase() + summeZulagenSteuerersparnisOhneRiester);
				}

				decimal summeZulagenSteuerersparnisFinanzierungMitRiester = output.getKombiDarlehenMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert() + output.getKombiDarlehenMitRiester().getSteuerersparnisDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getBetragswert();
				output.getKombiDarlehenMitRiester().getRiesterFoerderungDarlehensphaseAlleJahre().add(new BetragDatum(summeZulagenSteuerersparnisFinanzierungMitRiester, output.getKombiDarlehenMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr()));
				output.getKombiDarlehenMitRiester().setSummeRiesterFoerderungDarlehensphase(output.getKombiDarlehenMitRiester().getSummeRiesterFoerderungDarlehensphase() + summeZulagenSteuerersparnisFinanzierungMitRiester);
				if (output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() >= output.getFinanzierungsbausparDarlehensStartjahr().getYear() && output.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre().get(indexZulagenDarlehensphase).getJahr() <= output.getFinanzierungsbausparDarlehensEndjahrEffektiv().getYear())
				{
					output.getKombiDarlehenMitRiester().setSummeRiesterFoerderungFinanzierungsbausparDarlehensphase(output.getKombiDarlehenMitRiester().getSummeRiesterFoerderungFinanzierungsbausparDarlehensphase() + summeZulagenSteuerersparnisFinanzierungMitRiester);
				}
			}
		}

		//abschnittnr 44
		private void berechneDieSummeDerRiesterSparleistungFuerDieWohnRiesterAlternativen()
		{
			if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size() == 0)
			{
				return;
			}
			// Scales each year's Riester saving by the factor for the Bausparvertrag and the
			// RiesterRentenVertrag. The Kombi variant instead takes its own Bauspar annuity in the
			// Bauspar phase, its Finanzierungs annuity from the Finanzierungs start, and zero in
			// between.
			int indexSparleistungAlleJahre = getIndexOfJear(output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre(), output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(0).getJahr());
			for (int indexTilgungsRiesterFaktor = 0; indexTilgungsRiesterFaktor < output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().size(); indexTilgungsRiesterFaktor++)
			{
				decimal mitRiester = output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexSparleistungAlleJahre).getBetragswert() * output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getBausparvertragMitRiester().getSparleistungDarlehensphaseAlleJahre().add(new BetragDatum(mitRiester, output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getBausparvertragMitRiester().setSummeSparleistungDarlehensphase(output.getBausparvertragMitRiester().getSummeSparleistungDarlehensphase() + mitRiester);
				if (output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getBausparvertragMitRiester().setSummeSparleistungBauspardarlehensphase(output.getBausparvertragMitRiester().getSummeSparleistungBauspardarlehensphase() + mitRiester);
				}
				decimal ohneRiester = output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(indexSparleistungAlleJahre).getBetragswert() * output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getBetragswert();
				output.getRiesterRentenVertrag().getSparleistungDarlehensphaseAlleJahre().add(new BetragDatum(ohneRiester, output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getRiesterRentenVertrag().setSummeSparleistungDarlehensphase(output.getRiesterRentenVertrag().getSummeSparleistungDarlehensphase() + ohneRiester);
				if (output.getRiesterRentenVertrag().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					output.getRiesterRentenVertrag().setSummeSparleistungBauspardarlehensphase(output.getRiesterRentenVertrag().getSummeSparleistungBauspardarlehensphase() + ohneRiester);
				}
				// Example: a Bauspar end of 2029 and a Finanzierungs start of 2032 give the
				// Bauspar annuity for 2029, zero for 2030 and 2031, and the Finanzierungs annuity
				// from 2032. Only the Bauspar-phase part goes into the Kombi's Bauspar-phase sum.
				decimal sparleistungFinanzierungMitRiester = new decimal(0);
				if (output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() <= output.getBauspardarlehensEndjahr().getYear())
				{
					sparleistungFinanzierungMitRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenMitRiester().getAnnuitaetBauspardarlehenAlleJahre(), output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr());
					output.getKombiDarlehenMitRiester().setSummeSparleistungBauspardarlehensphase(output.getKombiDarlehenMitRiester().getSummeSparleistungBauspardarlehensphase() + sparleistungFinanzierungMitRiester);
				}
				else if (output.getKombiDarlehenMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr() >= output.getFinanzierungsbausparDarlehensStartjahr().getYear())
				{
					sparleistungFinanzierungMitRiester = ListHelper.getJahresWertBetragDatum(output.getKombiDarlehenMitRiester().getAnnuitaetFinanzierungsbausparDarlehenAlleJahre(), output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr());
				}
				output.getKombiDarlehenMitRiester().getSparleistungDarlehensphaseAlleJahre().add(new BetragDatum(sparleistungFinanzierungMitRiester, output.getBausparvertragMitRiester().getTilgungsRiesterFaktor().get(indexTilgungsRiesterFaktor).getJahr()));
				output.getKombiDarlehenMitRiester().setSummeSparleistungDarlehensphase(output.getKombiDarlehenMitRiester().getSummeSparleistungDarlehensphase() + sparleistungFinanzierungMitRiester);
				indexSparleistungAlleJahre++;
			}
		}

		//abschnittnr 45
		private void berechneDieSummeDerRiesterNettobeitraegeFuerDieWohnRiesterAlternativen()
		{
			// The net contribution in the Bauspar phase is that phase's saving minus its subsidy,
			// for example 12,000 − 3,000 = 9,000.
			output.getBausparvertragMitRiester().setSummeNettobeitragBauspardarlehensphase(output.getBausparvertragMitRiester().getSummeSparleistungBauspardarlehensphase() - output.getBausparvertragMitRiester().getSummeRiesterFoerderungBauspardarlehensphase());
			output.getRiesterRentenVertrag().setSummeNettobeitragBauspardarlehensphase(output.getRiesterRentenVertrag().getSummeSparleistungBauspardarlehensphase() - output.getRiesterRentenVertrag().getSummeRiesterFoerderungBauspardarlehensphase());
			output.getKombiDarlehenMitRiester().setSummeNettobeitragBauspardarlehensphase(output.getKombiDarlehenMitRiester().getSummeSparleistungBauspardarlehensphase() - output.getKombiDarlehenMitRiester().getSummeRiesterFoerderungBauspardarlehensphase());
		}

		//abschnittnr 46
		private void berechneDieDarlehensssummeDieAusEigenerLeistungFinanziertWerdenMuss()
		{
			// The part of the loan sum left after the whole subsidy, for example 100,000 − 6,000 =
			// 94,000.
			output.getBausparvertragMitRiester().setDarlehenssummeEigeneLeistung(output.getBausparvertragMitRiester().getDarlehenssumme() - output.getBausparvertragMitRiester().getSummeRiesterFoerderungDarlehensphase());
			output.getRiesterRentenVertrag().setDarlehenssummeEigeneLeistung(output.getRiesterRentenVertrag().getDarlehenssumme() - output.getRiesterRentenVertrag().getSummeRiesterFoerderungDarlehensphase());
			output.getKombiDarlehenMitRiester().setDarlehenssummeEigeneLeistung(output.getKombiDarlehenMitRiester().getDarlehenssumme() - output.getKombiDarlehenMitRiester().getSummeRiesterFoerderungDarlehensphase());
		}

		//abschnittnr 47
		private void berechneDieErspartenDarlehenszinsen()
		{
			// Combined yearly interest is built per contract first. Interest is then totalled per
			// loan type over its span, summed per contract, and compared with the matching
			// contract without Riester.
			berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternative(output.getBausparvertragMitRiester());
			berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternative(output.getBausparvertragOhneRiester());
			// The RiesterRentenVertrag has only bank interest, so its bank interest list is its
			// total interest list.
			output.getRiesterRentenVertrag().setZinslastAlleJahre(output.getRiesterRentenVertrag().getZinslastBankdarlehenAlleJahre());
			berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternativeKombi(output.getKombiDarlehenOhneRiester());
			berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternativeKombi(output.getKombiDarlehenMitRiester());
			// Each getSumOfList range limits a sum to the years that loan type runs. The Bauspar
			// loan runs to the Bauspar end, the fixed loan to the year before the Finanzierungs
			// start, the Finanzierungs loan from its start, and the bank loan over the whole
			// phase.
			output.getBausparvertragOhneRiester().setSummeZinslastBauspardarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getBauspardarlehensEndjahr().getYear(), output.getBausparvertragOhneRiester().getZinslastBauspardarlehenAlleJahre()));
			output.getBausparvertragMitRiester().setSummeZinslastBauspardarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getBauspardarlehensEndjahr().getYear(), output.getBausparvertragMitRiester().getZinslastBauspardarlehenAlleJahre()));
			output.getKombiDarlehenOhneRiester().setSummeZinslastBauspardarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getBauspardarlehensEndjahr().getYear(), output.getKombiDarlehenOhneRiester().getZinslastBauspardarlehenAlleJahre()));
			output.getKombiDarlehenOhneRiester().setSummeZinslastFestdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getFinanzierungsbausparDarlehensStartjahr().addYears(-1).getYear(), output.getKombiDarlehenOhneRiester().getZinslastFestdarlehenAlleJahre()));
			output.getKombiDarlehenOhneRiester().setSummeZinslastFinanzierungsbausparDarlehen(getSumOfList(output.getFinanzierungsbausparDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getKombiDarlehenOhneRiester().getZinslastFinanzierungsbausparDarlehenAlleJahre()));
			output.getKombiDarlehenMitRiester().setSummeZinslastBauspardarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getBauspardarlehensEndjahr().getYear(), output.getKombiDarlehenMitRiester().getZinslastBauspardarlehenAlleJahre()));
			output.getKombiDarlehenMitRiester().setSummeZinslastFestdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getFinanzierungsbausparDarlehensStartjahr().addYears(-1).getYear(), output.getKombiDarlehenMitRiester().getZinslastFestdarlehenAlleJahre()));
			output.getKombiDarlehenMitRiester().setSummeZinslastFinanzierungsbausparDarlehen(getSumOfList(output.getFinanzierungsbausparDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getKombiDarlehenMitRiester().getZinslastFinanzierungsbausparDarlehenAlleJahre()));
			output.getBausparvertragOhneRiester().setSummeZinslastBankdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getBausparvertragOhneRiester().getZinslastBankdarlehenAlleJahre()));
			output.getBausparvertragMitRiester().setSummeZinslastBankdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getBausparvertragMitRiester().getZinslastBankdarlehenAlleJahre()));
			output.getRiesterRentenVertrag().setSummeZinslastBankdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getRiesterRentenVertrag().getZinslastBankdarlehenAlleJahre()));
			output.getKombiDarlehenOhneRiester().setSummeZinslastBankdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getKombiDarlehenOhneRiester().getZinslastBankdarlehenAlleJahre()));
			output.getKombiDarlehenMitRiester().setSummeZinslastBankdarlehen(getSumOfList(output.getDarlehensStartjahr().getYear(), output.getDarlehensEndjahr().getYear(), output.getKombiDarlehenMitRiester().getZinslastBankdarlehenAlleJahre()));
			output.getBausparvertragOhneRiester().setSummeZinslast(output.getBausparvertragOhneRiester().getSummeZinslastBankdarlehen() + output.getBausparvertragOhneRiester().getSummeZinslastBauspardarlehen());
			output.getBausparvertragMitRiester().setSummeZinslast(output.getBausparvertragMitRiester().getSummeZinslastBankdarlehen() + output.getBausparvertragMitRiester().getSummeZinslastBauspardarlehen());
			output.getRiesterRentenVertrag().setSummeZinslast(output.getRiesterRentenVertrag().getSummeZinslastBankdarlehen());
			// Kombi totals subtract BausparzinsenNachKosten, which the savings-contract
			// calculation set.
			output.getKombiDarlehenOhneRiester().setSummeZinslast(output.getKombiDarlehenOhneRiester().getSummeZinslastBauspardarlehen() + output.getKombiDarlehenOhneRiester().getSummeZinslastFestdarlehen() + output.getKombiDarlehenOhneRiester().getSummeZinslastFinanzierungsbausparDarlehen() + output.getKombiDarlehenOhneRiester().getSummeZinslastBankdarlehen() - output.getKombiDarlehenOhneRiester().getBausparzinsenNachKosten());
			output.getKombiDarlehenMitRiester().setSummeZinslast(output.getKombiDarlehenMitRiester().getSummeZinslastBauspardarlehen() + output.getKombiDarlehenMitRiester().getSummeZinslastFestdarlehen() + output.getKombiDarlehenMitRiester().getSummeZinslastFinanzierungsbausparDarlehen() + output.getKombiDarlehenMitRiester().getSummeZinslastBankdarlehen() - output.getKombiDarlehenMitRiester().getBausparzinsenNachKosten());
			// Saved interest is the reference total minus the Riester total. The Bausparvertrag
			// and the RiesterRentenVertrag are both measured against the Bausparvertrag without
			// Riester, and the mit-Riester Kombi against the ohne-Riester Kombi. Example: 30,000 −
			// 27,500 = 2,500.
			output.getBausparvertragMitRiester().setErsparteDarlehenszinsen(output.getBausparvertragOhneRiester().getSummeZinslast() - output.getBausparvertragMitRiester().getSummeZinslast());
			output.getRiesterRentenVertrag().setErsparteDarlehenszinsen(output.getBausparvertragOhneRiester().getSummeZinslast() - output.getRiesterRentenVertrag().getSummeZinslast());
			output.getKombiDarlehenMitRiester().setErsparteDarlehenszinsen(output.getKombiDarlehenOhneRiester().getSummeZinslast() - output.getKombiDarlehenMitRiester().getSummeZinslast());
		}

		//abschnittnr 48
		private void berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternative(Vertrag vertrag)
		{
			// Bank interest spans the whole phase, while Bauspar interest spans only the Bauspar
			// phase. Index by index, both are added while a Bauspar entry exists; beyond that, the
			// bank interest stands alone. Both lists must start in the same year.
			for (int indexZinslastBankdarlehen = 0; indexZinslastBankdarlehen < vertrag.getZinslastBankdarlehenAlleJahre().size(); indexZinslastBankdarlehen++)
			{
				decimal zinslastBausparbankdarlehen;
				if (indexZinslastBankdarlehen < vertrag.getZinslastBauspardarlehenAlleJahre().size())
				{
					zinslastBausparbankdarlehen = vertrag.getZinslastBankdarlehenAlleJahre().get(indexZinslastBankdarlehen).getBetragswert() + vertrag.getZinslastBauspardarlehenAlleJahre().get(indexZinslastBankdarlehen).getBetragswert();
				}
				else
				{
					zinslastBausparbankdarlehen = vertrag.getZinslastBankdarlehenAlleJahre().get(indexZinslastBankdarlehen).getBetragswert();
				}
				vertrag.getZinslastAlleJahre().add(new BetragDatum(zinslastBausparbankdarlehen, vertrag.getZinslastBankdarlehenAlleJahre().get(indexZinslastBankdarlehen).getJahr()));
			}
		}
		//abschnittnr 49
		private void berechneDieGemeinsameZinslastAusBausparUndBankdarlehenszinsenFuerBausparalternativeKombi(Vertrag kombiVertrag)
		{
			// Looks up each loan type's interest by year, so lists of different lengths need no
			// alignment. The range runs from the loan start up to, but not including, the loan end
			// year.
			for (int indexJahreDarlehensphase = output.getDarlehensStartjahr().getYear(); indexJahreDarlehensphase < output.getDarlehensEndjahr().getYear(); indexJahreDarlehensphase++)
			{
				decimal zinslastBauspardarlehen = ListHelper.getJahresWertBetragDatum(kombiVertrag.getZinslastBauspardarlehenAlleJahre(), indexJahreDarlehensphase); //gibt immer 0 wenn=null
				decimal zinslastFinanzierungsbausparDarlehen = ListHelper.getJahresWertBetragDatum(kombiVertrag.getZinslastFinanzierungsbausparDarlehenAlleJahre(), indexJahreDarlehensphase); //gibt immer 0 wenn=null
				decimal zinslastFestdarlehen = ListHelper.getJahresWertBetragDatum(kombiVertrag.getZinslastFestdarlehenAlleJahre(), indexJahreDarlehensphase); //gibt immer 0 wenn=null
				decimal zinslastBankdarlehen = ListHelper.getJahresWertBetragDatum(kombiVertrag.getZinslastBankdarlehenAlleJahre(), indexJahreDarlehensphase); //gibt immer 0 wenn=null
				decimal zinslastAlle = zinslastBauspardarlehen + zinslastFinanzierungsbausparDarlehen + zinslastFestdarlehen + zinslastBankdarlehen;
				kombiVertrag.getZinslastAlleJahre().add(new BetragDatum(zinslastAlle, indexJahreDarlehensphase));
			}
		}

		//abschnittnr 51
		private void berechneWohnriesterFoerderung(Vertrag vertrag)
		{
			// The total Wohn-Riester benefit is subsidy plus saved interest, for example 6,000 +
			// 2,500 = 8,500. Both values must be computed beforehand.
			vertrag.setWohnRiesterFoerderungDarlehensphase(vertrag.getSummeRiesterFoerderungDarlehensphase() + vertrag.getErsparteDarlehenszinsen());
		}

		//abschnittnr 60
		private void berechneFinanzierungsaufwand()
		{
			// The variants without Riester get a zero subsidy for every loan-phase year, so the
			// yearly cost below can subtract subsidy from both kinds of contract in the same way.
			for (int indexJahreDarlehensphase = output.getDarlehensStartjahr().getYear(); indexJahreDarlehensphase <= output.getDarlehensEndjahr().getYear(); indexJahreDarlehensphase++)
			{
				output.getBausparvertragOhneRiester().getRiesterFoerderungDarlehensphaseAlleJahre().add(new BetragDatum(new decimal(0), indexJahreDarlehensphase));
				output.getKombiDarlehenOhneRiester().getRiesterFoerderungDarlehensphaseAlleJahre().add(new BetragDatum(new decimal(0), indexJahreDarlehensphase));
			}
			// The yearly Bauspar-phase cost comes first, then the yearly loan-phase cost, then the
			// totals. The total including Eigenkapital reads the loan-phase total, so that order
			// is required.
			berechneDenJaehrlichenEigenenFinanzierungsaufwandFuerDasBauspardarlehen(output.getBausparvertragMitRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandFuerDasBauspardarlehen(output.getBausparvertragOhneRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandFuerDasBauspardarlehen(output.getKombiDarlehenOhneRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandFuerDasBauspardarlehen(output.getKombiDarlehenMitRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getBausparvertragMitRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getBausparvertragOhneRiester());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getRiesterRentenVertrag());
			berechneDenJaehrlichenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getKombiDarlehenMitRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getBausparvertragMitRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getBausparvertragOhneRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getRiesterRentenVertrag());
			berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getKombiDarlehenOhneRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(output.getKombiDarlehenMitRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(output.getBausparvertragMitRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(output.getBausparvertragOhneRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(output.getRiesterRentenVertrag());
			berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(output.getKombiDarlehenOhneRiester());
			berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(output.getKombiDarlehenMitRiester());
		}
		//abschnittnr 62
		private void berechneDenJaehrlichenEigenenFinanzierungsaufwandFuerDasBauspardarlehen(Vertrag vertrag)
		{
			// Both indexes start at the first entry at or after the loan start and step one per
			// Bauspar-phase year. The stored years are the loop years, not the list years.
			// Example: an annuity of 5,000 minus a subsidy of 400 gives 4,600.
			int indexAnnuitaet = getIndexOfJear(vertrag.getAnnuitaetBauspardarlehenAlleJahre(), output.getDarlehensStartjahr().getYear());
			int indexRiesterFoerderung = getIndexOfJear(vertrag.getRiesterFoerderungDarlehensphaseAlleJahre(), output.getDarlehensStartjahr().getYear());
			for (int indexJahreBauspardarlehensphase = output.getDarlehensStartjahr().getYear(); indexJahreBauspardarlehensphase <= output.getBauspardarlehensEndjahr().getYear(); indexJahreBauspardarlehensphase++)
			{
				vertrag.getEigenerFinanzierungsaufwandBauspardarlehenAlleJahre().add(new BetragDatum(vertrag.getAnnuitaetBauspardarlehenAlleJahre().get(indexAnnuitaet).getBetragswert() - vertrag.getRiesterFoerderungDarlehensphaseAlleJahre().get(indexRiesterFoerderung).getBetragswert(), indexJahreBauspardarlehensphase));
				++indexAnnuitaet;
				++indexRiesterFoerderung;
			}
		}
		//abschnittnr 63
		private void berechneDenJaehrlichenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(Vertrag vertrag)
		{
			// The yearly cost is principal plus interest minus subsidy at the same index, for
			// example 4,000 + 2,000 − 400 = 5,600. The three lists must be aligned by year and be
			// at least as long as the principal list.
			for (int indexJahrWithSummeDerTilgung = 0; indexJahrWithSummeDerTilgung < vertrag.getSummeTilgungAlleJahre().size(); indexJahrWithSummeDerTilgung++)
			{
				vertrag.getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre().add(new BetragDatum(vertrag.getSummeTilgungAlleJahre().get(indexJahrWithSummeDerTilgung).getBetragswert() + vertrag.getZinslastAlleJahre().get(indexJahrWithSummeDerTilgung).getBetragswert() - vertrag.getRiesterFoerderungDarlehensphaseAlleJahre().get(indexJahrWithSummeDerTilgung).getBetragswert(), vertrag.getSummeTilgungAlleJahre().get(indexJahrWithSummeDerTilgung).getJahr()));
			}
		}
		//abschnittnr 64
		private void berechneDenGesamtenEigenenFinanzierungsaufwandInDerDarlehensphaseFuerAlternative(Vertrag vertrag)
		{
			// Loan sum plus total interest minus total subsidy, for example 100,000 + 30,000 −
			// 6,000 = 124,000.
			vertrag.setSummeEigenerFinanzierungsaufwandDarlehensphase(vertrag.getDarlehenssumme() + vertrag.getSummeZinslast() - vertrag.getSummeRiesterFoerderungDarlehensphase());
		}
		//abschnittnr 65
		private void berechneDenGesamtenEigenenFinanzierungsaufwandFuerAlternative(Vertrag vertrag)
		{
			// Adds the input Eigenkapital to the loan-phase total, for example 124,000 + 20,000 =
			// 144,000.
			vertrag.setSummeEigenerFinanzierungsaufwand(vertrag.getSummeEigenerFinanzierungsaufwandDarlehensphase() + input.getEigenkapital());
		}
	}
}
