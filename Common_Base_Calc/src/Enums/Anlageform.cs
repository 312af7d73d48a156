namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Form of investment.
    /// </summary>
    public enum Anlageform
    {
        FLV = 0,
        FONDS = 1,
        KLASSISCH = 2,
        fondsgebunden = 3,
        FONDSPRODUKTE = 4,
        LEBENSVERSICHERUNG = 5,
        STANDARD = 6,
        DERIVAT = 7,
        FONDSPOLICE = 8,
        Fondsprodukt = 9,
        GEFOERDERT = 10,
        Garantieprodukt = 11,
        Garantiert = 12,
        IMMOBILIE = 13,
        LV_EINFACH = 14,
        Normalanlage = 15,
        RENTENVERSICHERUNG = 16,
        UNGEFOERDERT = 17,
        VERKEHRSWERT = 18,
        VERMITTLUNG = 19,
        Vorsorgeanlage = 20,

        // Further names for the values above, as the callers and saved files use them.
        klassisch = KLASSISCH,
        Fondsgebunden = fondsgebunden
    }
}
