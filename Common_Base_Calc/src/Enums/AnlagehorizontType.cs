namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Investment horizon.
    /// </summary>
    public enum AnlagehorizontType
    {
        SEHRLANGFRISTIG = 0,
        KURZFRISTIG = 1,
        LANGFRISTIG = 2,
        MITTELFRISTIG = 3,
        OHNE_BEGRENZUNG = 4,
        KURZ = 5,
        LANG = 6,
        MITTEL = 7,

        // Further names for the values above, as the callers and saved files use them.
        Kurzfristig = KURZFRISTIG,
        Langfristig = LANGFRISTIG,
        Mittelfristig = MITTELFRISTIG,
        SehrLangfristig = SEHRLANGFRISTIG
    }
}
