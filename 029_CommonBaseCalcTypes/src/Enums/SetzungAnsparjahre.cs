namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Chooses whether saving years count as whole or fractional years.
    /// </summary>
    public enum SetzungAnsparjahre
    {
        GANZEANSPARJAHRE = 0,
        GEBROCHENEANSPARJAHRE = 1
    }
}
