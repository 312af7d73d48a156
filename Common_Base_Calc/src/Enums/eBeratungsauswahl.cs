namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// VALBEREL is 0 and so is the default value.
    /// </summary>
    public enum eBeratungsauswahl
    {
        VALBEREL = 0,
        NEUTRAL = 1,
        ALLE = 2,
        Beratung = 3,
        BERATER = 4,
        PRODUKTHINWEIS = 5,
        BEDARFSDECKUNG = 6,
        Detailberatung = 7,
        BERATEN = 8,
        Eigenberatung = 9,
        Standardberatung = 10,
        AVC = 11,
        BERATUNGSPRODUKT = 12,
        Einmalbeitrag = 13,
        SICHERHEIT = 14,
        ohneRiesterrente = 15,
        Analyse = 16,
        Kundenberatung = 17,
        PM = 18,
        Simulation = 19,
        umsetzung = 20,

        // Further names for the values above, as the callers and saved files use them.
        eNeutral = NEUTRAL,
        eVALBEREL = VALBEREL
    }
}
