namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// ALLEWEGE is the choice that covers both other channels.
    /// </summary>
    public enum TF_Versicherungsweg
    {
        DIREKT = 0,
        BERATER = 1,
        ALLEWEGE = 2,
        POOL = 3,

        // Further names for the values above, as the callers and saved files use them.
        BEIDE = ALLEWEGE
    }
}
