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

        // Further names for the values above, as the callers and saved files use them.
        Beitraege = BEITRAEGE,
        Nettorendite = NETTORENDITE,
        Beitrag = BEITRAEGE,
        Leistung = RENTEN,
        Wirkungsgrad = WIRKUNGSGRADE,
        DRUCKE_ANSPARPHASE = BEITRAEGE,
        DRUCKE_LEISTUNGSPHASE = RENTEN,
        DRUCKE_NETTORENDITE = NETTORENDITE,
        DRUCKE_WIRKUNGSGRAD = WIRKUNGSGRADE,
        Standard = KAPITALWERTE,
        DRUCKE_KAPITAL = KAPITALWERTE,
        Anlagevolumen = KAPITALWERTE,
        DRUCKE_KAPITAL_VIA_KAPITAL = KAPITALWERTE_RENTENBEGINN
    }
}
