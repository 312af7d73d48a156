namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Marks a net pay item as an extra payment or a deduction.
    /// </summary>
    public enum NettoBeAbzugMerkmal
    {
        Abzug = 0,
        Bezug = 1,

        // Further names for the values above, as the callers and saved files use them.
        ABZUG = Abzug,
        BEZUG = Bezug
    }
}
