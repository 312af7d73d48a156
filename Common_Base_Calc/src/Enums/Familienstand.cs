namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Marital status.
    /// </summary>
    public enum Familienstand
    {
        Ledig = 0,
        Verheiratet = 1,

        // Further names for the values above, as the callers and saved files use them.
        ALLEINSTEHEND = Ledig,
        SINGLE = Ledig,
        ledig = Ledig,
        VERHEIRATET = Verheiratet,
        verheiratet = Verheiratet
    }
}
