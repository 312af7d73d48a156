namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Sets how interest is worked out for parts of a year.
    /// </summary>
    public enum UnterjaehrigeVerzinsungsart
    {
        EXPONENTIELLEVERZINSUNG = 0,
        LINEAREVERZINSUNG = 1
    }
}
