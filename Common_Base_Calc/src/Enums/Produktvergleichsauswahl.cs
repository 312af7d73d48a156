namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Chooses which key figure a product comparison uses.
    /// </summary>
    public enum Produktvergleichsauswahl
    {
        NETTORENDITE = 0,
        WIRKUNGSGRAD = 1,
        KONTAKTKOSTEN = 3,
        FKP = 4,
        GNP = 5,
        GNR = 6,
        KEINE = 7,

        // Further names for the values above, as the callers and saved files use them.
        EBERECHNUNG = NETTORENDITE,
        NettoRendite = NETTORENDITE,
        Nettorendite = NETTORENDITE,
        Produktvergleich = NETTORENDITE,
        RENDITE = NETTORENDITE,
        Rendite = NETTORENDITE,
        RenditeNachSteuer = NETTORENDITE,
        erzielbare_Rendite = NETTORENDITE,
        Absicherungsanalyse = WIRKUNGSGRAD,
        WG = WIRKUNGSGRAD,
        Wirkungsgrad = WIRKUNGSGRAD
    }
}
