namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Tells which spouse a Riester calculation is run for.
    /// </summary>
    public enum RiesterBerechnetePerson
    {
        UnmittelbarFoerderfaehiger = 0,
        MittelbarFoerderfaehiger = 1
    }
}
