namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Only two values exist, so a switch over it has exactly two cases.
    /// </summary>
    public enum Rentenprodukt
    {
        VARIANTE1 = 0,
        VARIANTE2 = 1,

        // Further names for the values above, as the callers and saved files use them.
        BASISRENTE = VARIANTE1,
        BASISRENTE_SOFORTBEGINN = VARIANTE1,
        Basisrente = VARIANTE1,
        KLASSISCHEN_RENTE = VARIANTE2,
        KLASSISCHERENTE_SOFORTBEGINN = VARIANTE2,
        MINDEST = VARIANTE2,
        Klassische_Rentenversicherung = VARIANTE2,
        PRIVATE_RENTE = VARIANTE2,
        PrivateRente = VARIANTE2,
        UMTAUSCH = VARIANTE2
    }
}
