/*
 * Immutable yearly record of a gross amount, two deductions and a net amount, each stored exactly
 * as it is passed in.
 */
namespace Common_Base.Types.Finance
{
	public class VersorgungNettoImAlter
	{
		private readonly int jahr;
		private readonly decimal bruttoversorgung;
		private readonly decimal krankenpflegeVersicherung;
		private readonly decimal steuern;
		private readonly decimal nettoVersorgung;

		/// <summary>
		/// The net value is an argument, not brutto minus the other two. With 2000, 200 and 150, a
		/// netto of 1700 or any other figure is stored unchanged.
		/// </summary>
		public VersorgungNettoImAlter(int jahr1, decimal brutto1, decimal krankenPflegeVers1, decimal steuern1, decimal netto1)
		{
			this.jahr = jahr1;
			this.bruttoversorgung = brutto1;
			this.krankenpflegeVersicherung = krankenPflegeVers1;
			this.steuern = steuern1;
			this.nettoVersorgung = netto1;
		}

		public int getJahr()
		{
			return jahr;
		}

		public decimal getBruttoversorgung()
		{
			return bruttoversorgung;
		}

		public decimal getKrankenpflegeVersicherung()
		{
			return krankenpflegeVersicherung;
		}

		public decimal getSteuern()
		{
			return steuern;
		}

		public decimal getNettoVersorgung()
		{
			return nettoVersorgung;
		}
	}
}
