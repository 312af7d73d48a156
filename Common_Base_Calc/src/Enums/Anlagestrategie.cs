/*
 * Several strategies go by more than one name. The names after the first block share numbers with
 * earlier members, and for such a shared number ToString may return any one of its names.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Investment strategy, from conservative to opportunity-oriented.
    /// </summary>
    public enum Anlagestrategie
    {
        KONSERVATIV = 0,
        SICHERHEITSORIENTIERT = 1,
        ERTRAGSORIENTIERT = 2,
        WACHSTUMSORIENTIERT = 3,
        CHANCENORIENTIERT = 4,
        /// <summary>
        /// The mixed-case names from here on are separate values, so Konservativ (5) is not
        /// KONSERVATIV (0).
        /// </summary>
        Konservativ = 5,
        ertragsOrientiert = 6,
        Ausgewogen = 7,
        chancenOrientiert = 8,
        sicherheitsorientiert = 9,
        wachstumsorientiert = 10,
        BASIS_PLUS = 11,
        DEFAULT = 12,
        HYBRID = 13,
        RENDITEORIENTIERT = 14,
        SICHER_RENDITEORIENTIERT = 15,
        SICHER_STRUKTURIERT = 16,
        keine = 17,

        // Further names for the values above, as the callers and saved files use them.
        AKTIV_RENDITEORIENTIERT = CHANCENORIENTIERT,
        /// <summary>
        /// The letters A to E and the names Klasse1 to Klasse5 follow the upper-case levels 0 to 4
        /// in order.
        /// </summary>
        E = CHANCENORIENTIERT,
        Klasse5 = CHANCENORIENTIERT,
        /// <summary>
        /// AUSGEWOGEN means 2, not Ausgewogen, which is 7.
        /// </summary>
        AUSGEWOGEN = ERTRAGSORIENTIERT,
        C = ERTRAGSORIENTIERT,
        Klasse3 = ERTRAGSORIENTIERT,
        Typisch = ERTRAGSORIENTIERT,
        A = KONSERVATIV,
        Klasse1 = KONSERVATIV,
        SICHERHEIT = KONSERVATIV,
        /// <summary>
        /// konservativ takes the value of Konservativ, 5, and not the 0 of KONSERVATIV.
        /// </summary>
        konservativ = Konservativ,
        B = SICHERHEITSORIENTIERT,
        Klasse2 = SICHERHEITSORIENTIERT,
        SICHERWAHRSCHEINLICH = SICHERHEITSORIENTIERT,
        D = WACHSTUMSORIENTIERT,
        Klasse4 = WACHSTUMSORIENTIERT,
        RENTABILITAET = WACHSTUMSORIENTIERT
    }
}
