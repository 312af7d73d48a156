/*
 * Provides the basic health- and nursing-care insurance inputs for a gross-to-net run. Only the
 * private status and the year come from the constructor. The KV and PV contributions and the PKV
 * subsidy are filled in by setters and read as 0 until set. The remaining answers are fixed: no
 * known basic tariff, an entitlement to sickness benefit, and no PV100.
 */
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{

	using Krankenversicherung = Common_Base_Calc.Types.Enums.Krankenversicherung;
	using IInputBasisKV = ZaldeNor.Sozialversicherung.Input.IInputBasisKV;

	public class InputBasisKV_BruttoNetto : IInputBasisKV
	{
		private readonly Krankenversicherung statusKrankenversicherung;
		private decimal beitragKV;
		private decimal beitragPV;
		private int year;
		private decimal zuschussPKV;

		/// <summary>
		/// Klasse, die Input-Werte für Kranken- und Pflegeversicherung enthält.
		/// </summary>
		public InputBasisKV_BruttoNetto(int year1, Krankenversicherung krankenversicherung1)
		{
			this.statusKrankenversicherung = krankenversicherung1;
			// Goes through setYear, so the year can still be changed afterwards.
			setYear(year1);
		}

		public bool isIstPrivat()
		{
			return statusKrankenversicherung == Krankenversicherung.PRIVAT;
		}

		public bool isIstBasistarifBekannt()
		{
			return false;
		}

		public bool isIstAnspruchKrankengeld()
		{
			return true;
		}

		public decimal getBasisTarifVorgegeben()
		{
			return new decimal(0);
		}

		public void setBeitragKV(decimal beitrag)
		{
			beitragKV = beitrag;
		}

		public decimal getBeitragKV()
		{
			return beitragKV;
		}

		/// <summary>
		/// The total equals the KV contribution alone; the PV contribution is not added.
		/// </summary>
		public decimal getBeitragKVGesamt()
		{
			return getBeitragKV();
		}

		public void setBeitragPV(decimal beitrag)
		{
			beitragPV = beitrag;
		}

		public decimal getBeitragPV()
		{
			return beitragPV;
		}

		/// <summary>
		/// Returns the fixed rate 0.8 for every person and every year.
		/// </summary>
		public decimal getSatzAbsetzbarerBeitrag()
		{
			return 0.8m;
		}

		public decimal getZuschussPKV()
		{
			return zuschussPKV;
		}

		public void setZuschussPKV(decimal p0)
		{
			this.zuschussPKV = p0;
		}

		public bool isPV100()
		{
			return false;
		}

		public void setYear(int value)
		{
			this.year = value;
		}

		public int getYear()
		{
			return year;
		}

	}
}
