/*
 * Levy input for a gross-to-net calculation; all three levy rates are fixed at zero, so year,
 * group and state reach only the base class.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
	public class InputUmlage_BruttoNetto : InputSV_BruttoNetto, IInputUmlage
	{
		public InputUmlage_BruttoNetto(int year, Berufsgruppe berufsgruppe, Bundesland? bundesland) : base(year, berufsgruppe, bundesland)
		{
		}

		/// <summary>
		/// Diese Methoden sind auch bei haeppchenweiser Berechnung nicht noetig
		/// </summary>
		public decimal getUmlagesatz_U1()
		{
			return 0;
		}

		public decimal getUmlagesatz_U2()
		{
			return 0;
		}

		public decimal getUmlagesatz_U3()
		{
			return 0;
		}

	}
}
