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
        KAPITALPRODUKTE = 4,
        Bestehend = 5,

        // Further names for the values above, as the callers and saved files use them.
        EIN = SCHICHT1,
        ERSTE_SCHICHT = SCHICHT1,
        ErsteSchicht = SCHICHT1,
        SCHICHT_EINS = SCHICHT1,
        VersorgungsSchicht_1 = SCHICHT1,
        SCHICHT_ZWEI = SCHICHT2,
        VersorgungsSchicht_2 = SCHICHT2,
        ZWEI = SCHICHT2,
        DREI = SCHICHT3,
        SCHICHT_DREI = SCHICHT3,
        VersorgungsSchicht_3 = SCHICHT3
    }
}
