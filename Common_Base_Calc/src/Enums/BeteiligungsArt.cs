namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Kind of participation.
    /// </summary>
    public enum BeteiligungsArt
    {
        DIREKT = 0,
        INDIREKT = 1,
        DefaultValue = 2
    }
}
