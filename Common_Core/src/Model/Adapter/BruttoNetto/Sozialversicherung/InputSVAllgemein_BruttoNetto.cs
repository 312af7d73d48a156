/*
 * General social insurance input for a gross-to-net calculation that adds nothing to its base
 * class beyond implementing IInputSVAllgemein.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
    public class InputSVAllgemein_BruttoNetto : InputSV_BruttoNetto, IInputSVAllgemein
    {

        public InputSVAllgemein_BruttoNetto(int year, Berufsgruppe berufsgruppe, Bundesland? bundesland) : base(year, berufsgruppe, bundesland)
        {

        }
    }
}
