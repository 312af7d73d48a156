/*
 * Specialises the shared statutory KV/PV input for health insurance alone. It passes every
 * constructor argument to InputGKVPV_BruttoNetto and adds no behaviour, so its status, surcharge
 * and contribution logic are exactly those of the base class.
 */
namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
	using Berufsgruppe = Common_Base_Calc.Types.Enums.Berufsgruppe;
	using Bundesland = Common_Base_Calc.Types.Enums.Bundesland;
	using Lohnsteuerklasse = Common_Base_Calc.Types.Enums.Lohnsteuerklasse;
	using Pflichtversorgung = Common_Base_Calc.Types.Enums.Pflichtversorgung;

	public class InputGKV_BruttoNetto : InputGKVPV_BruttoNetto
	{

		/// <summary>
		/// Klasse, die gemeinsame Input-Werte für Gesetzliche Krankenversicherung  enthält.
		/// </summary>
		public InputGKV_BruttoNetto(int year1, Berufsgruppe berufsgruppe1, Bundesland? bundesland1, Pflichtversorgung pflichtversorgung1, bool hatKinder1, int geburtsJahr1, Lohnsteuerklasse lohnsteuerklasse1) : base(year1, berufsgruppe1, bundesland1, pflichtversorgung1, hatKinder1, geburtsJahr1, lohnsteuerklasse1)
		{
		}
	}

}
