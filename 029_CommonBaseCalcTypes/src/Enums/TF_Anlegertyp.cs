namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Investor profile, ordered from safety to opportunity.
    /// </summary>
    public enum TF_Anlegertyp
    {
        SICHERHEIT = 0,
        ERTRAG = 1,
        CHANCE = 2
    }
}
