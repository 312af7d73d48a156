/*
 * Lists the purchase-time choices as sixteen distinct values from 0 to 15, with no further names
 * for them.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// When a home purchase is planned.
    /// </summary>
    public enum KaufzeitEnum
    {
        undEmgangsjahr = 0,
        bauphase = 1,
        kurzeZeit = 2,
        mittellangeZeit = 3,
        Kurz_vor_Kauf = 4,
        ZERO_SUCHORT_NACH = 5,
        BAUGELAEDNE_GEFUNDEN = 6,
        In_der_Aus_und_Weiterbildungsphase = 7,
        In_der_Studienzeit = 8,
        Keine = 9,
        Während_Ausbildung = 10,
        /// <summary>
        /// A default-initialised field holds 0, undEmgangsjahr, not this value.
        /// </summary>
        EMPTY = 11,
        Nach_dem_Kauf = 12,
        SOFORT = 13,
        neubau = 14,
        neuwertigeBestandsimmobilie = 15
    }
}
