/*
 * Each kind of income has a fixed number, with gaps at 7, 29 to 32, 35, 36, 39 and 41, and casting
 * a gap number gives a value without a name. BRUTTOARBEITSLOHN, which is 0, is the default of an
 * unset field.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Kind of income.
    /// </summary>
    public enum Einkommensart
    {
        BRUTTOARBEITSLOHN = 0,
        MINIJOBGEHALT = 1,
        SELBSTAENDIG = 2,
        WEITERE_EINNAHMEN = 3,
        /// <summary>
        /// ARBEITEINK (4) and ARBEITSEINKOMMEN (10) are two separate values.
        /// </summary>
        ARBEITEINK = 4,
        KAPITAL_AUS_DEPOSITEN = 5,
        MIET_VERPACHTUNGSEINKOMMEN = 6,
        SV_BRUTTO = 8,
        ZINSEINKOMMEN = 9,
        ARBEITSEINKOMMEN = 10,
        ArbeitseinkommenAusserhalbSelbstaendigeArbeit = 11,
        BRUTTOJAHR = 12,
        Basisrente_AT = 13,
        Basisrente_ET = 14,
        Beamtenpension = 15,
        Beamter = 16,
        Berufsstaendisches_Versorgungswerk = 17,
        Direktversicherung = 18,
        Direktversicherung_IF = 19,
        Direktversicherung_UMA = 20,
        Direktversorgung = 21,
        Direktversorgung_AT = 22,
        Direktversorgung_ET = 23,
        Freiberufler = 24,
        GEHALT = 25,
        GRV = 26,
        GesetzlichVersichert = 27,
        Jahresbrutto = 28,
        Pensionsfond = 33,
        Pensionskasse = 34,
        SONDERZAHLUNG = 37,
        Unterstuetzungskasse = 38,
        ZAHLUNG_VERSORGUNGSWEG_KAPITALKONTO = 40,
        Zusaetzl_Altersvors_Direktversorgung = 42,
        Zusaetzl_Altersvors_Direktversorgung_ET = 43,

        // Further names for the values above, as the callers and the income lookup use them.
        KAPITAL = ZINSEINKOMMEN,
        /// <summary>
        /// Each alias points at one earlier value, so ToString on such a value may return the alias
        /// instead of the main name.
        /// </summary>
        MIETE = MIET_VERPACHTUNGSEINKOMMEN,
        MIETEEINNAHMEN = MIET_VERPACHTUNGSEINKOMMEN,
        MINIJOB = MINIJOBGEHALT,
        SELBSTST = SELBSTAENDIG,
        SELBSTSTAENDIGKEIT = SELBSTAENDIG,
        SONSTIGE = WEITERE_EINNAHMEN,
        WEITERE = WEITERE_EINNAHMEN,
        /// <summary>
        /// ZINSEN, like KAPITAL above, means ZINSEINKOMMEN (9) and not KAPITAL_AUS_DEPOSITEN (5).
        /// </summary>
        ZINSEN = ZINSEINKOMMEN
    }
}
