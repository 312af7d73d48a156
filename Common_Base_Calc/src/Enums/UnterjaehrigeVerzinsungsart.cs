namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Sets how interest is worked out for parts of a year.
    /// </summary>
    public enum UnterjaehrigeVerzinsungsart
    {
        EXPONENTIELLEVERZINSUNG = 0,
        LINEAREVERZINSUNG = 1,

        // Further names for the values above, as the callers and saved files use them.
        EffektivZins = EXPONENTIELLEVERZINSUNG,
        Zinseszins = EXPONENTIELLEVERZINSUNG
    }
}
