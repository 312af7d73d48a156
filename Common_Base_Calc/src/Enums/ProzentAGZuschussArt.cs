/*
 * Says how an employer-contribution percentage is applied, stored as fixed integers from 0 to 6.
 * Many extra names share the same values. Values 3 and 5 have no name. The default value 0 is
 * BRUTTOUMWANDLUNGINKLVL, not KEINE: KEINE, NEIN, None and nein all resolve to BRUTTOUMWANDLUNG,
 * which is 2.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum ProzentAGZuschussArt
    {
        BRUTTOUMWANDLUNGINKLVL = 0,
        BRUTTOUMWANDLUNGINKLVLOHNEAG = 1,
        BRUTTOUMWANDLUNG = 2,
        MAX_EIGENE_SVBEITRAGSBEMESSUNGSGRENZE_BEITRAGSGEMINDERT = 4,
        F2 = 6,

        // Further names for the values above, as the callers and saved files use them.
        PROZENTANTEIL_ENTGELTUMWANDLUNG = BRUTTOUMWANDLUNG,
        UMWANDLUNGSBETRAG = BRUTTOUMWANDLUNG,
        KEINE = BRUTTOUMWANDLUNG,
        NEIN = BRUTTOUMWANDLUNG,
        None = BRUTTOUMWANDLUNG,
        VerdienstUnter363 = BRUTTOUMWANDLUNG,
        AgBeitragGesamt = BRUTTOUMWANDLUNGINKLVL,
        UMWANDLUNGSBETRAG_VL_MITABZUG = BRUTTOUMWANDLUNGINKLVL,
        VLGESAMTBEITRAG = BRUTTOUMWANDLUNGINKLVL,
        VL_Gesamtbeitrag = BRUTTOUMWANDLUNGINKLVL,
        AgAnteil = BRUTTOUMWANDLUNGINKLVLOHNEAG,
        UMWANDLUNGBETRAG_MINUS_VL_MITABZUG = BRUTTOUMWANDLUNGINKLVLOHNEAG,
        VLARBEITNEHMERBEITRAG = BRUTTOUMWANDLUNGINKLVLOHNEAG,
        VL_Arbeitnehmerbeitrag = BRUTTOUMWANDLUNGINKLVLOHNEAG,
        /// <summary>
        /// nein points at NEIN, which points at BRUTTOUMWANDLUNG, so its value is 2. Enum.Parse
        /// with ignoreCase set reads "nein" and "NEIN" as the same number.
        /// </summary>
        nein = NEIN
    }
}
