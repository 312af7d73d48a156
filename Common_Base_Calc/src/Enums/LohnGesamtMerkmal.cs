namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Marks a gross pay item that counts towards the total wage.
    /// </summary>
    public enum LohnGesamtMerkmal
    {
        LOHNGESAMT_RELEVANT = 0,

        // Further names for the values above, as the callers and saved files use them.
        brutto = LOHNGESAMT_RELEVANT
    }
}
