namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Interval for reminders about online updates.
    /// </summary>
    public enum OnlineUpdateErinnerungsZeitraum
    {
        EINE_WOCHE = 0,
        EIN_MONAT = 1,
        GESTOPPT = 2,
        NIE = 3,
        ZWEI_WOCHEN = 4
    }
}
