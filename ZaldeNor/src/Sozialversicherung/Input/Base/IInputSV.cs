/*
 * Read-only base for the Sozialversicherung input interfaces. Most derived interfaces declare
 * setSVBrutto themselves.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Sozialversicherung.Input.Base
{
    public interface IInputSV
    {

        decimal getSVBrutto();

        bool isIstAzubi();

        Bundesland? getBundesland();

        decimal getBBGGKV();

        decimal getBezugsgroesseAVRV();

        decimal getBBGGRV();
    }
}
