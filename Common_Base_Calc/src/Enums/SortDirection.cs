namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// The second member is spelled DESCENDIG; code must use that spelling.
    /// </summary>
    public enum SortDirection
    {
        ASCENDING = 0,
        DESCENDIG = 1,

        // Further names for the values above, as the callers and saved files use them.
        ASC = ASCENDING,
        Ascending = ASCENDING,
        Aufsteigend = ASCENDING,
        UP = ASCENDING
    }
}
