namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Values run without gaps from 0 to 13; add new members at the end to keep existing numeric
    /// codes.
    /// </summary>
    public enum Rententyp
    {
        BASIS = 0,
        BAVDirektversicherung = 1,
        PRIVAT = 2,
        RIESTER = 3,
        INVESTMENTFONDS1 = 4,
        INVESTMENTFONDS2 = 5,
        INVESTMENTFONDS3 = 6,
        INVESTMENTFONDS4 = 7,
        BAVPensionskasse = 8,
        BAVPensionsfonds = 9,
        BAVUnterstuetzungskasse = 10,
        BAVDirektzusage = 11,
        Lebensversicherung = 12,
        PRIVATKAPITAL = 13
    }
}
