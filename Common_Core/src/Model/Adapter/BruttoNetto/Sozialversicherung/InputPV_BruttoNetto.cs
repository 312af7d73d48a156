/*
 * Care insurance input for a gross-to-net calculation; the constructor passes every argument
 * unchanged to InputGKVPV_BruttoNetto, so it behaves like that base class.
 */
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
    public class InputPV_BruttoNetto : InputGKVPV_BruttoNetto
    {
        public InputPV_BruttoNetto(int year, Berufsgruppe berufsgruppe, Bundesland? bundesland, Pflichtversorgung pflichtversorgung, bool hatKinder, int geburtsJahr,
            Lohnsteuerklasse lohnsteuerklasse) : base(year, berufsgruppe, bundesland, pflichtversorgung, hatKinder, geburtsJahr, lohnsteuerklasse)
        {

        }
    }
}
