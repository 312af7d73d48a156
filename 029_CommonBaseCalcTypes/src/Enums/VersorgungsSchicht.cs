namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Three layers plus two product groupings share one value range.
    /// </summary>
    public enum VersorgungsSchicht
    {
        SCHICHT1 = 0,
        SCHICHT2 = 1,
        SCHICHT3 = 2,
        RENTENPRODUKTE = 3,
        KAPITALPRODUKTE = 4
    }
}
