/*
 * Seven eligibility states numbered 0 to 6, with no aliases; the default is UNMITTELBAR.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum StatusFoerderfaehig
    {
        UNMITTELBAR = 0,
        MITTELBAR = 1,
        NICHTFOERDERFAEHIG = 2,
        Versicherter = 3,
        Alle = 4,
        Partner = 5,
        SOLL_AUSSCHLUSS = 6
    }
}
