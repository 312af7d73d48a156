namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Benefit paid as a pension or as capital.
    /// </summary>
    public enum Auszahlungsart
    {
        RENTE = 0,
        KAPITAL = 1,

        // Further names for the values above, as the callers and saved files use them.
        Kapitalleistung = KAPITAL,
        Rente = RENTE,
        RENTENPHASE = RENTE,
        Rentenleistung = RENTE
    }
}
