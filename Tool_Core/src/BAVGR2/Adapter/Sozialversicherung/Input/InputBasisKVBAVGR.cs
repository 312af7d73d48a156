/*
 * Supplies the basic health insurance input for one person. The status flags and the preset tariff
 * are read from the person's social insurance data on each call. The year, the KV and PV
 * contributions and the PKV subsidy are plain values set by the caller and returned unchanged, so
 * they read as 0 until set.
 */
#region Imports


using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;

#endregion

namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
	public class InputBasisKVBAVGR : IInputBasisKV
	{
		private readonly Kunde kunde;

		private readonly VIPA vipa;
		/// <summary>
		/// Set in the constructor through setYear. Only the sickness benefit check reads it.
		/// </summary>
		private int year;
		private decimal beitragKV;
		private decimal beitragPV;
		private decimal zuschussPKV;

		public InputBasisKVBAVGR(Kunde kunde1, VIPA vipa1, int year1)
		{
			kunde = kunde1;
			vipa = vipa1;
			setYear(year1);
		}

		public void setYear(int value) { year = value; }

		public int getYear() { return year; }

		public bool isIstPrivat()
		{
			return kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung()
			       == Krankenversicherung.PRIVAT;
		}

		public bool isIstBasistarifBekannt()
		{
			return kunde.getPerson(vipa).getSozialversicherungsdaten().getVorgabeKomfortleistung()
			       == VorgabeKomfortleistung.BASISTARIF;
		}

		/// <summary>
		/// From the pension start year on this is always false. Before that, workers, trainees and
		/// employees are always entitled, and any other occupation uses the stored sickness benefit
		/// flag.
		/// </summary>
		public bool isIstAnspruchKrankengeld()
		{
			if (getYear()
			    >= kunde.getGrunddatenOutputs()
			            .getRentenbeginnDatum(vipa)
			            .getYear())
			{
				return false;
			}

			Berufsgruppe? berufsgruppe = kunde.getPerson(vipa).getBerufsgruppe();
			if (berufsgruppe == Berufsgruppe.ARBEITER
			    || berufsgruppe == Berufsgruppe.AZUBI || berufsgruppe == Berufsgruppe.ANGESTELLTER)
			{
				return true;
			}

			return kunde.getPerson(vipa).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
		}

		/// <summary>
		/// Turns the yearly deductible private KV/PV contribution into a monthly figure, e.g. 6000
		/// becomes 500.
		/// </summary>
		public decimal getBasisTarifVorgegeben()
		{
			return
				kunde
					.getPerson(vipa)
					.getSozialversicherungsdaten()
					.getBeitragPrivateKrankenPflegeVersicherungAbsetzbar() / 12;
		}

		public void setBeitragKV(decimal beitrag) { beitragKV = beitrag; }

		public decimal getBeitragKV() { return beitragKV; }

		/// <summary>
		/// The total is the KV contribution alone, and the PV contribution is not added to it.
		/// </summary>
		public decimal getBeitragKVGesamt() { return getBeitragKV(); }

		public void setBeitragPV(decimal beitrag) { beitragPV = beitrag; }

		public decimal getBeitragPV() { return beitragPV; }

		public decimal getSatzAbsetzbarerBeitrag()
		{
			return kunde.getPerson(vipa).getSozialversicherungsdaten().getSatzAbsetzbarerKVPVBeitrag();
		}

		public decimal getZuschussPKV() { return zuschussPKV; }

		public void setZuschussPKV(decimal p0) { zuschussPKV = p0; }

		public bool isPV100() { return false; }
	}
}
