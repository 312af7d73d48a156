namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    /// <summary>
    /// Recommendation levels, named by percentage or FENTATIA fund.
    /// </summary>
    public enum Empfehlung
    {
        UWPFOND,

        PROZENT0,

        PROZENT20,

        PROZENT50,

        PROZENT70,

        PROZENT100
    }
}
