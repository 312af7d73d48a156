namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Names where the statutory pension figure comes from.
    /// </summary>
    public enum VorgabeGesetzlicheRente
    {
        BERECHNUNG = 0,
        RENTENINFORMATION = 1,
        INDIVIDUELL = 2
    }
}
