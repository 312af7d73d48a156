namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Values run without gaps from 0 to 31; add new ones at the end so stored codes keep their
    /// meaning.
    /// </summary>
    public enum VersorgungswegType
    {
        GesetzlicheAltersrente = 0,
        Basisrente = 1,
        BerufstaendischeVersorgung = 2,
        Beamtenpension = 3,
        LandwirtschaftlicheAlterkasse = 4,
        Direktversicherung363 = 5,
        Direktversicherung100 = 6,
        Direktversicherung40b = 7,
        Pensionskasse = 8,
        Pensionsfonds = 9,
        Unterstuetzungskasse = 10,
        Direktzusage = 11,
        Riester = 12,
        Direktversicherung40bKapital = 13,
        PrivateRentenversicherung = 14,
        SonstigeRenten = 15,
        Mieten = 16,
        KLV = 17,
        KLVab2005 = 18,
        Aktienfonds = 19,
        Rentenfonds = 20,
        Immofonds = 21,
        AktienfondsSparplan = 22,
        RentenfondsSparplan = 23,
        ImmofondsSparplan = 24,
        Wertpapiere = 25,
        GeschlosseneBeteiligungen = 26,
        Verkaufserloese = 27,
        Abfindung = 28,
        Erbschaften = 29,
        SonstigeKapitalanlagen = 30,
        Zinsen = 31
    }
}
