namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Basis a calculation is made on.
    /// </summary>
    public enum BerechnungsBasis
    {
        AKTUELLES_JAHR = 0,
        Artikel10aThreshold = 1,
        Pseudo260Artikel10a = 2,
        AText23 = 3,
        AVG = 4,
        Brutto = 5,
        Durchschnittsbesteuerung = 6,
        GRENZ = 7,
        SCHNITT = 8,
        Versorgungszeitraum = 9
    }
}
