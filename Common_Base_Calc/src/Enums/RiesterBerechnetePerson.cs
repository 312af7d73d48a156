namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Tells which spouse a Riester calculation is run for.
    /// </summary>
    public enum RiesterBerechnetePerson
    {
        UnmittelbarFoerderfaehiger = 0,
        MittelbarFoerderfaehiger = 1,
        Gegenseitige = 2,
        VERSICHERTER = 3,
        ALLE = 4,
        GEFOERDERTE_PERSON = 5,
        Getrennte = 6,
        MIT = 7,

        // Further names for the values above, as the callers and saved files use them.
        Mittelbar_Foerderfaehiger = MittelbarFoerderfaehiger,
        Unmittelbar_Foerderfaehiger = UnmittelbarFoerderfaehiger
    }
}
