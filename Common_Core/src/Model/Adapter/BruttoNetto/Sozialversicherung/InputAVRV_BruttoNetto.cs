/*
 * Extends the shared social-insurance input with the pensioner test used by unemployment and
 * pension insurance.
 */
namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using IInputAVRV = ZaldeNor.Sozialversicherung.Input.IInputAVRV;

	public class InputAVRV_BruttoNetto : InputSV_BruttoNetto, IInputAVRV
	{
		private readonly Berufsgruppe berufsgruppe;

		/// <summary>
		/// Klasse, die gemeinsame Input-Werte für Arbeitslosen- und Rentenversicherung enthält.
		/// </summary>
		public InputAVRV_BruttoNetto(int year1, Berufsgruppe berufsgruppe1, Bundesland? bundesland1) : base(year1, berufsgruppe1, bundesland1)
		{
			this.berufsgruppe = berufsgruppe1;
		}

		/// <summary>
		/// True for Berufsgruppe RENTNER or for any positive LAK, Rente or BVBP.
		/// InputSV_BruttoNetto returns 0 for all three, so only the Berufsgruppe decides here.
		/// </summary>
		public bool isIstRentner()
		{

			if (berufsgruppe == Berufsgruppe.RENTNER)
			{
				return true;
			}

			if (getLAK() > new decimal(0))
			{
				return true;
			}

			if (getRente() > new decimal(0))
			{
				return true;
			}

			if (getBVBP() > new decimal(0))
			{
				return true;
			}

			return false;
		}

	}

}
