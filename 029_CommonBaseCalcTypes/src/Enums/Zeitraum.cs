namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Period unit, either month or year.
    /// </summary>
    public enum Zeitraum
    {
        MONAT = 0,
        JAHR = 1
    }
}
