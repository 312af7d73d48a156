/*
 * Extends IInputSV with private and Krankengeld flags, Pflegezuschlag, Nettogehalt and an int
 * year. It declares no setSVBrutto.
 */
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    /// <summary>
    /// Inputklasse für das Krankengeld
    /// </summary>
    public interface IInputKrankengeld : IInputSV
    {
        bool isIstPrivat();

        bool isIstAnspruchKrankengeld();

        bool isPflegezuschlag();

        decimal getNettogehalt();

        int getYear();


    }
}
