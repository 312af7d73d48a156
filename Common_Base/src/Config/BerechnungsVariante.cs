namespace Common_Base.Config
{
    /// <summary>
    /// Variant of the net-expense calculation set in the application settings.
    /// </summary>
    public enum BerechnungsVariante
    {
        BText25d2,
        SCHNITTBETRAG,
        GESAMTBETRACHTUNG_STEUERERSPARNIS,
        MINIMUM_DERSEL_NETTO_BZW_BRUTTOAUFWAND,
        klassisch,
        beiTod,
        OHNE_VW,
        A
    }
}
