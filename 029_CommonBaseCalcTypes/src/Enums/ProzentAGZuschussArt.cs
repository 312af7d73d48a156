namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Names which salary-conversion form a percentage employer subsidy refers to.
    /// </summary>
    public enum ProzentAGZuschussArt
    {
        BRUTTOUMWANDLUNGINKLVL = 0,
        BRUTTOUMWANDLUNGINKLVLOHNEAG = 1,
        BRUTTOUMWANDLUNG = 2
    }
}
