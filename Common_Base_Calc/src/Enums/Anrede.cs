namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Form of address of a person.
    /// </summary>
    public enum Anrede
    {
        Herr = 0,
        Frau = 1,

        // Further names for the values above, as the callers and saved files use them.
        FRAU = Frau,
        HERR = Herr,
        MAENNLICH = Herr,
        MANN = Herr
    }
}
