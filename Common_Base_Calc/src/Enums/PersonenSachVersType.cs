/*
 * Numbers the personal and property insurance kinds from 0 to 13 with no further names, in
 * alphabetical order of the member names, so the aggregate and type entries interleave.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Kind of personal or property insurance contract.
    /// </summary>
    public enum PersonenSachVersType
    {
        /// <summary>
        /// An uninitialised field of this enum holds this member, value 0.
        /// </summary>
        PerserSachVersAggregatElementarschaden = 0,
        PerserSachVersAggregatFeuer = 1,
        PerserSachVersAggregatLeitungswasser = 2,
        PerserSachVersAggregatSturm = 3,
        PerserSachVersTypeBerufshaftpflicht = 4,
        PersonenSachVersAggregatEinbruchdiebstahl = 5,
        PersonenSachVersAggregatGlasbruch = 6,
        PersonenSachVersAggregatSonstige = 7,
        PersonenSachVersAggregatVerbund = 8,
        PersonenSachVersTypeParty = 9,
        PersonenSachVersTypePrivathaftpflicht = 10,
        PersonenSachVersTypeSonstige = 11,
        PersonenSachVersTypeUnfallverbund = 12,
        PersonenSachVersUnfall = 13
    }
}
