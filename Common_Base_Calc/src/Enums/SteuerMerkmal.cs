namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Same members and values as SVMerkmal, so the two can be cast by number.
    /// </summary>
    public enum SteuerMerkmal
    {
        L = 0,
        F = 1,
        P = 2,
        W = 3,

        // Further names for the values above, as the callers and saved files use them.
        BRUTTO_STEUERPFLICHTIG = L,
        Steuerpflichtig = L
    }
}
