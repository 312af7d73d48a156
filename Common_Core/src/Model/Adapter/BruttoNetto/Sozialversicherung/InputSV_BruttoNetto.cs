/*
 * Forms the base of the social-insurance inputs of a gross-to-net run. It keeps the year,
 * Berufsgruppe, Bundesland and an SV gross that can be changed, and answers the contribution
 * ceilings and reference values through a KernparameterSVUtil built once in the constructor.
 * Subclasses compare getSVBrutto with these limits, so setSVBrutto must be called before their
 * status methods.
 */
namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{

	using KernparameterSV = ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV;
	using KernparameterSVUtil = ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil;
	using IInputSV = ZaldeNor.Sozialversicherung.Input.Base.IInputSV;
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;

	public class InputSV_BruttoNetto : IInputSV
	{
		private readonly Berufsgruppe berufsgruppe;
		private readonly Bundesland? bundesland;
		private readonly KernparameterSVUtil kernparameterSVUtil;
		private readonly int year;
		/// <summary>
		/// Stays 0 until setSVBrutto is called.
		/// </summary>
		private decimal svBrutto;

		/// <summary>
		/// Basisklasse für die Sozialversicherungsdaten eines BruttNetto-Berechnungslaufs.
		/// </summary>
		public InputSV_BruttoNetto(int year1, Berufsgruppe berufsgruppe1, Bundesland? bundesland1)
		{
			this.year = year1;
			this.berufsgruppe = berufsgruppe1;
			this.bundesland = bundesland1;
			// Reads the three growth rates from the user configuration at construction, so
			// UserConfigManager must be ready before any input object is created.
			this.kernparameterSVUtil = new KernparameterSVUtil(year, Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
		}

		public decimal getSVBrutto()
		{
			return svBrutto;
		}

		public bool isIstAzubi()
		{
			return berufsgruppe == Berufsgruppe.AUSZUBILDENDE;
		}

		public Bundesland? getBundesland()
		{
			return bundesland;
		}

		/// <summary>
		/// Asks for the GKV ceiling without a Bundesland, unlike the RV and AV/RV values below.
		/// </summary>
		public decimal getBBGGKV()
		{
			return kernparameterSVUtil.getBBGGKV();
		}

		public decimal getBezugsgroesseAVRV()
		{
			return kernparameterSVUtil.getBezugsgroesseAVRV(getBundesland());
		}

		public decimal getBBGGRV()
		{
			return kernparameterSVUtil.getBBGGRV(getBundesland());
		}

		public int getYear()
		{
			return year;
		}

		public void setSVBrutto(decimal brutto)
		{
			this.svBrutto = brutto;
		}

		/// <summary>
		/// LAK, Rente and BVBP are fixed at 0, so the pensioner checks in the subclasses depend on
		/// the Berufsgruppe alone.
		/// </summary>
		public decimal getLAK()
		{
			return new decimal(0);
		}

		public decimal getRente()
		{
			return new decimal(0);
		}

		public decimal getBVBP()
		{
			return new decimal(0);
		}

	}

}
