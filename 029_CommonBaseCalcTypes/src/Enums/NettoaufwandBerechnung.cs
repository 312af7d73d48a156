namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// How the net cost of a contribution is calculated.
    /// </summary>
    public enum NettoaufwandBerechnung
    {
        NETTOAUFWAND = 0,
        AKTUELLES_JAHR = 1,
        Dynamisch = 2,
        BRUTTO_ZU_NETTO = 3,
        Konstant = 4,
        EIN_NETTOAUFWAND = 5,
        FESTGELEGT = 6,
        FIXIERT = 7,
        INTERNE_BERECHNUNG = 8,
        NETTO_ZU_BRUTTO = 9,
        OHNE_NETTOAUFWAND = 10
    }
}
