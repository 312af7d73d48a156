/*
 * Immutable yearly record of three decimal amounts, stored by the constructor and returned
 * unchanged by the get methods. The class does no arithmetic between the amounts.
 */
namespace Common_Base.Types.Finance
{
	public class KrankenPflegeVersicherungPrivat
	{
		private readonly int jahr;
		private readonly decimal beitragPrivateKrankenPflegeVersicherung;
		private readonly decimal zuschussPrivateKrankenPflegeRentenversicherungstraeger;
		private readonly decimal beitragKrankenPflegeVersicherung;

		/// <summary>
		/// Arguments are stored in the order they are declared. The three amounts share one type,
		/// so a positional caller must keep this order, or values end up in the wrong field without
		/// any error.
		/// </summary>
		public KrankenPflegeVersicherungPrivat(int jahr, decimal beitragPrivateKrankenPflegeVersicherung, decimal zuschussPrivateKrankenPflegeRentenversicherungstraeger, decimal beitragKrankenPflegeVersicherung)
		{
			this.jahr = jahr;
			this.beitragPrivateKrankenPflegeVersicherung = beitragPrivateKrankenPflegeVersicherung;
			this.zuschussPrivateKrankenPflegeRentenversicherungstraeger = zuschussPrivateKrankenPflegeRentenversicherungstraeger;
			this.beitragKrankenPflegeVersicherung = beitragKrankenPflegeVersicherung;
		}
			
		public int getJahr()
		{
			return jahr;
		}

		public decimal getBeitragPrivateKrankenPflegeVersicherung()
		{
			return beitragPrivateKrankenPflegeVersicherung;
		}

		public decimal getZuschussPrivateKrankenPflegeRentenversicherungstraeger()
		{
			return zuschussPrivateKrankenPflegeRentenversicherungstraeger;
		}

		public decimal getBeitragKrankenPflegeVersicherung()
		{
			return beitragKrankenPflegeVersicherung;
		}
	}
}
