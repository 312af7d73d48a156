namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Which detail analysis is shown or printed.
    /// </summary>
    public enum AuswahlDetailAnalysen
    {
        BEITRAEGE = 0,
        NETTORENDITE = 1,
        KAPITALWERTE = 2,
        RENTEN = 3,
        WIRKUNGSGRADE = 4,
        KAPITALWERTE_RENTENBEGINN = 5,
        DRUCKE_KAPITAL = 6,
        DRUCKE_KAPITAL_VIA_KAPITAL = 7,
        Anlagevolumen = 8,
        DRUCKE_ANSPARPHASE = 9,
        DRUCKE_LEISTUNGSPHASE = 10,
        DRUCKE_NETTORENDITE = 11,
        DRUCKE_WIRKUNGSGRAD = 12,
        Leistung = 13,
        Wirkungsgrad = 14,
        Beitrag = 15,
        Standard = 16,

        // Further names for the values above, as the callers and saved files use them.
        Beitraege = BEITRAEGE,
        Nettorendite = NETTORENDITE
    }
}
