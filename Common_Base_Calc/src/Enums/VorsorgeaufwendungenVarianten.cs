/*
 * Eleven variants numbered 0 to 10, with no aliases. The default is VARIANTE_NEU (0); Variante1 is
 * 5, not 0.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum VorsorgeaufwendungenVarianten
    {
        VARIANTE_NEU = 0,
        VARIANTE_ALT = 1,
        UEBERSICHT = 2,
        EIGENANTEIL = 3,
        BesondereVorsorgeaufwendungen = 4,
        Variante1 = 5,
        ALLE = 6,
        BASISRENTE_CHECK = 7,
        IST = 8,
        MAX = 9,
        TATSAECHLICHE_ALTERSVORSORGEAUFWENDUNGEN = 10
    }
}
