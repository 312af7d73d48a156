namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Sets whether a coverage need is given as a percentage or in euros.
    /// </summary>
    public enum VorgabeAbsicherungsbedarf
    {
        InProzent = 0,
        InEuro = 1,

        // Further names for the values above, as the callers and saved files use them.
        BETRAG = InEuro,
        Euro = InEuro,
        PROZENT = InProzent,
        Prozent = InProzent
    }
}
