/*
 * The numbers carry no rank. STARK_GEEIGNET is 4 and NICHT_GEEIGNET is 3, so comparing values with
 * < or > does not order suitability. KeineAngabe, which is 0, is the default of an unset field.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Suitability rating of a product for the customer.
    /// </summary>
    public enum Eignung
    {
        KeineAngabe = 0,
        GEEIGNET = 1,
        BEDINGT_GEEIGNET = 2,
        NICHT_GEEIGNET = 3,
        STARK_GEEIGNET = 4,
        WEDER_NOCH = 5,
        gering = 6,
        /// <summary>
        /// KEINE_ANGABEN (7) and NICHT_EMPFEHLENSWERT (8) are values of their own, separate from
        /// KeineAngabe (0) and from nichtempfehlenswert, which means 3.
        /// </summary>
        KEINE_ANGABEN = 7,
        NICHT_EMPFEHLENSWERT = 8,
        Nein = 9,
        UNDEFINED = 10,
        nichtEmpfohlenDerKundeMussSichDafuerEntscheiden = 11,
        unsicher = 12,

        // Further names for the values above, as the callers and saved files use them.
        EIGNUNG_2 = BEDINGT_GEEIGNET,
        /// <summary>
        /// The German and English colour names map green to GEEIGNET, yellow to BEDINGT_GEEIGNET,
        /// red to NICHT_GEEIGNET and WEISS to KeineAngabe. EIGNUNG_1 to EIGNUNG_3 follow the same
        /// three steps.
        /// </summary>
        GELB = BEDINGT_GEEIGNET,
        Neutral = BEDINGT_GEEIGNET,
        YELLOW = BEDINGT_GEEIGNET,
        bedingt = BEDINGT_GEEIGNET,
        bedingtgeeignet = BEDINGT_GEEIGNET,
        EIGNUNG_1 = GEEIGNET,
        GREEN = GEEIGNET,
        GRUEN = GEEIGNET,
        Geeignet = GEEIGNET,
        PASSEND = GEEIGNET,
        Pro = GEEIGNET,
        empfehlenswert = GEEIGNET,
        geeignet = GEEIGNET,
        Keine = KeineAngabe,
        NONE = KeineAngabe,
        UNKNOWN = KeineAngabe,
        WEISS = KeineAngabe,
        Contra = NICHT_GEEIGNET,
        EIGNUNG_3 = NICHT_GEEIGNET,
        RED = NICHT_GEEIGNET,
        ROT = NICHT_GEEIGNET,
        UNPASSEND = NICHT_GEEIGNET,
        nichtempfehlenswert = NICHT_GEEIGNET,
        EMPFOHLEN = STARK_GEEIGNET,
        SEHR_PASSEND = STARK_GEEIGNET
    }
}
