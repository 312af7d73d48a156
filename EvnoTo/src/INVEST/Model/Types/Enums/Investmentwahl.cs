namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    /// <summary>
    /// Zero means nothing is chosen, so an unset field reads as NICHTGEWAEHLT.
    /// </summary>
    public enum Investmentwahl
    {
        NICHTGEWAEHLT = 0,

        EFA = 1,

        APM = 2,

        FENTATIA100 = 3,

        // Further names for the values above, as the callers use them.
        NONE = NICHTGEWAEHLT,
        EP = EFA
    }
}
