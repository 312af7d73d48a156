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
        Rentenlaufzeit = 4,
        ZAHLAUF_BEKANNT = 5,
        ERGEBNIS = 6,
        GesetzlicheRentenberechnung = 7,

        // Further names for the values above, as the callers and saved files use them.
        INDIVIDUEL = INDIVIDUELL
    }
}
