namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Period unit, either month or year.
    /// </summary>
    public enum Zeitraum
    {
        MONAT = 0,
        JAHR = 1,

        // Further names for the values above, as the callers and saved files use them.
        Jahre = JAHR,
        Monat12 = MONAT,
        Monate = MONAT
    }
}
