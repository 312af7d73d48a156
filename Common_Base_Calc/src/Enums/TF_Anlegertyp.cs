namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Investor profile, ordered from safety to opportunity.
    /// </summary>
    public enum TF_Anlegertyp
    {
        SICHERHEIT = 0,
        ERTRAG = 1,
        CHANCE = 2,
        KUNDE_HONORARBERATER = 3,
        VERMITTLER_FONDSMARKT = 4,
        VERMITTLER_HERKOEMMLICH = 5,

        // Further names for the values above, as the callers use them.
        SCHIEDSRICHTER = KUNDE_HONORARBERATER,
        BERATUNGSAVERS = VERMITTLER_FONDSMARKT,
        TRANSPARENT = VERMITTLER_HERKOEMMLICH
    }
}
