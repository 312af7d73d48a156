namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// How the net cost of a contribution is calculated.
    /// </summary>
    public enum NettoaufwandBerechnung
    {
        NETTOAUFWAND = 0,
        BRUTTO_ZU_NETTO = 3,

        // Further names for the two values above, as the callers use them: the contribution is
        // derived from the net cost (growing with the tax saving), or kept constant.
        AKTUELLES_JAHR = NETTOAUFWAND,
        Dynamisch = NETTOAUFWAND,
        EIN_NETTOAUFWAND = NETTOAUFWAND,
        FESTGELEGT = NETTOAUFWAND,
        INTERNE_BERECHNUNG = NETTOAUFWAND,
        NETTO_ZU_BRUTTO = NETTOAUFWAND,
        OHNE_NETTOAUFWAND = NETTOAUFWAND,
        Konstant = BRUTTO_ZU_NETTO,
        FIXIERT = BRUTTO_ZU_NETTO
    }
}
