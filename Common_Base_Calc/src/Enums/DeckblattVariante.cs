namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Layout of the cover page of a printout.
    /// </summary>
    public enum DeckblattVariante
    {
        Variante1 = 0,

        // Further names for the values above, as the callers and saved files use them.
        Anwender_Logo = Variante1
    }
}
