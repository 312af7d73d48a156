/*
 * Prepares the deductible retirement-provision amounts that a savings calculation needs: one
 * figure for a base year, one per entry of a list of basic-pension savings amounts, and the
 * customer's current marginal tax rate. Both constructors end in init, the first after expanding a
 * Betrag into one BetragDatum per year. For a given year, init builds a Vorsorgeaufwendungen
 * input, overrides its basic-pension saving and reads the 2010-rule deductible amount from a new
 * output computed from that input. All values are fixed once construction ends.
 */
using ZaldeNor.ZukuenftigeErsparnisAltEinkG;
using Common_Core.Util;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG
{
	public class InputZukuenftigeErsparnisAltEinkG : IInputZukuenftigeErsparnisAltEinkG
	{
		/// <summary>
		/// Deductible amount for the year before the first list entry, computed with the
		/// basic-pension saving set to zero.
		/// </summary>
		private decimal avaBasisjahr;
		/// <summary>
		/// One deductible amount per input entry, in the same order and with the same years.
		/// </summary>
		private IListJN<BetragDatum> avaAlleJahre;
		private decimal grenzsteuersatzAnsparphase;
		public InputZukuenftigeErsparnisAltEinkG(Kunde kunde, Betrag sparleistungBasisrente)
		{
			IListJN<BetragDatum> listSparLeistungBasisrenteVorjahre = new ListJN<BetragDatum>();
			// Start and end year both count: start 2025 and end 2027 give three entries.
			for (int i = sparleistungBasisrente.getStartJahr(); i <= sparleistungBasisrente.getEndeJahr(); i++)
			{
				decimal step = sparleistungBasisrente.getBetragJahrI(i);
				listSparLeistungBasisrenteVorjahre.add(new BetragDatum(step, i));
			}
			init(kunde, listSparLeistungBasisrenteVorjahre);
		}
		public InputZukuenftigeErsparnisAltEinkG(Kunde kunde,
			IListJN<BetragDatum> sparleistungenBasisrente)
		{
			init(kunde, sparleistungenBasisrente);
		}

		public decimal getGrenzsteuersatzAnsparphase()
		{
			return grenzsteuersatzAnsparphase;
		}

		public decimal getAbzugsfaehigenAltersvorsorgeaufwendungenBasisjahr()
		{
			return avaBasisjahr;
		}

		public IListJN<BetragDatum> getAbzugsfaehigenAltersvorsorgeaufwendungenAlleJahre()
		{
			return avaAlleJahre;
		}
		/// <summary>
		/// get(0) is read before the size check, so the list needs at least one entry; the base
		/// year is the first year minus one, e.g. 2025 gives 2024.
		/// </summary>
		private void init(Kunde kunde, IListJN<BetragDatum> sparleistungenBasisrente)
		{
			var inputVorsorgeaufwendungen = new Model.Adapter.Vorsorgeaufwendungen.InputVorsorgeaufwendungen(kunde,
				sparleistungenBasisrente.get(0).getJahr() - 1,
				Common_Base_Calc.Types.Enums.VorsorgeaufwendungenBeitraege.BEITRAG2036);
			EvraRia.Util.DateTimeJN endeDatum = inputVorsorgeaufwendungen.getSparleistungBasisrente().getEndeDatum();
			// The end year of the base-year input is moved to the year of the last entry.
			if (sparleistungenBasisrente.size() > 0)
			{
				endeDatum = sparleistungenBasisrente.get(sparleistungenBasisrente.size() - 1).getDatum();
				inputVorsorgeaufwendungen.getSparleistungBasisrente().setEndeJahr(endeDatum.getYear());
			}
			grenzsteuersatzAnsparphase = SteuerUtil.getGrenzsteuersatzGesamtHeute(kunde);
			// Amount and growth are zeroed, so the base-year figure holds no basic-pension saving.
			inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(0);
			inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(0);
			Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen outputAbzugsfaehigeAltaufwendungen =
				new Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);
			avaBasisjahr = outputAbzugsfaehigeAltaufwendungen.getOutputVorsorgeaufwendungen2010()
				.getAbzugsfaehigeAltersvorsorgeAufwendungen2010();

			avaAlleJahre = new ListJN<BetragDatum>();
			foreach (BetragDatum betragDatum in sparleistungenBasisrente)
			{
				// A fresh input per year keeps one year's amount out of the next; growth 0 keeps
				// the amount exactly as given.
				inputVorsorgeaufwendungen = new Model.Adapter.Vorsorgeaufwendungen.InputVorsorgeaufwendungen(kunde,
					betragDatum.getJahr(), Common_Base_Calc.Types.Enums.VorsorgeaufwendungenBeitraege.BEITRAG2036);
				inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(betragDatum.getBetragswert());
				inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(0);
				outputAbzugsfaehigeAltaufwendungen = new Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen(
					inputVorsorgeaufwendungen);
				decimal value = outputAbzugsfaehigeAltaufwendungen.getOutputVorsorgeaufwendungen2010()
					.getAbzugsfaehigeAltersvorsorgeAufwendungen2010();
				avaAlleJahre.add(new BetragDatum(value, betragDatum.getJahr()));
			}
		}
	}
}
