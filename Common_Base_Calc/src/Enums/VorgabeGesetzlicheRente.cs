namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Names where the statutory pension figure comes from.
    /// </summary>
    public enum VorgabeGesetzlicheRente
    {
        BERECHNUNG = 0,
        RENTENINFORMATION = 1,
        INDIVIDUELL = 2,
        NICHT_VORHANDEN = 3,

        // Further names for the values above, as the callers and saved files use them.
        GesetzlicheRentenberechnung = BERECHNUNG,
        INDIVIDUEL = INDIVIDUELL,
        Rentenlaufzeit = INDIVIDUELL,
        ZAHLAUF_BEKANNT = INDIVIDUELL,
        ERGEBNIS = RENTENINFORMATION
    }
}
