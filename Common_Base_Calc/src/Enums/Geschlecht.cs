namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Sex of a person, as the life tables and tariffs distinguish it.
    /// </summary>
    public enum Geschlecht
    {
        MAENNLICH = 0,
        WEIBLICH = 1,

        // Further names for the values above, as the callers and saved files use them.
        M = MAENNLICH,
        MANN = MAENNLICH,
        Maennlich = MAENNLICH,
        Mensch_maennlich = MAENNLICH,
        FRAU = WEIBLICH,
        Mensch_weiblich = WEIBLICH,
        Weiblich = WEIBLICH
    }
}
