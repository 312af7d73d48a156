/*
 * Each company pension variant has a fixed number. The numbers 0 to 33 are each used once, so a
 * stored or cast number maps to exactly one declared member, and only 4 also answers to Variante2.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Variant of the company pension calculation.
    /// </summary>
    public enum BAVGR2Variante
    {
        /// <summary>
        /// Declaration order does not follow the numbers: the first member is 11, and the default
        /// of an unset field is EMPFEHLUNG, which is 0.
        /// </summary>
        ENTGELTUMWANDLUNG_SPLIT1 = 11,
        ZA = 1,
        KOMBI_420g_XXX = 2,
        VL = 3,
        VARIANTE_2 = 4,
        KOMBINATION_WEG_1_UND_WEG_2 = 5,
        SplitFondspolice = 6,
        VERZICHT_AUF_BKZ = 7,
        /// <summary>
        /// Variante1, Variante2 and Variante3 hold 31, 4 and 8, so the names give no hint of their
        /// numbers.
        /// </summary>
        Variante3 = 8,
        ARBEITGEBER_FINANZIERT = 9,
        BAV1_N1 = 10,
        EMPFEHLUNG = 0,
        ENTGELTUMWANDLUNG = 12,
        ENTGELTUMWANDLUNG_EZLO = 13,
        ENTGELTUMWANDLUNG_NETTO = 14,
        KOMBIMODELL = 15,
        SONDERZAHLUNG = 16,
        VARIANTE_DV = 17,
        Variante5 = 18,
        WANDLUNG_V1_VEREINFACHT = 19,
        Weg1 = 20,
        ANDERSVERSORGT = 21,
        BAV = 22,
        ENTGELTUMWANDLUNG_NETTOAUFWAND = 23,
        FONDSGEBUNDEN = 24,
        GEMEINSAMEMODELLRECHNUNG = 25,
        GESAMTVERGLEICH = 26,
        MAXIMALMODELL = 27,
        MINDESTMODELL = 28,
        SCHNELL_UEBERSICHT = 29,
        VARIANTE_SCHICHTENMODELL = 30,
        Variante1 = 31,
        Weg1Schwerpunkt2 = 32,
        ZBS = 33,

        // Further names for the values above, as the callers and saved files use them.
        Variante2 = VARIANTE_2
    }
}
