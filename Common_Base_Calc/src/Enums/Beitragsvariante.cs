/*
 * Each contribution variant has a fixed number, and many further names are folded onto LAUFEND,
 * EINMALBEITRAG and EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG. The numbers skip 3, 16 and 20, so
 * casting one of those gives a value with no name, for which Enum.IsDefined is false and ToString
 * returns the digits.
 */
namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// How contributions are paid: single premium, regular, or both.
    /// </summary>
    public enum Beitragsvariante
    {
        /// <summary>
        /// LAUFEND is 0 and is therefore the default of an unset field.
        /// </summary>
        LAUFEND = 0,
        EINMALBEITRAG = 1,
        EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG = 2,
        /// <summary>
        /// SinglePremium is a value of its own, 4, and not an alias of EINMALBEITRAG (1).
        /// </summary>
        SinglePremium = 4,
        AUSWAHL_EINMALBEITRAG = 5,
        BEITRAGSWUNSCH = 6,
        Fixbeitrag = 7,
        KEIN_ZUSCHUSS = 8,
        UNDEFINIERT = 9,
        FESTE_BEITRAGSHOEHE = 10,
        INDEXIERUNG = 11,
        JAEHRLICHE_KONSTANTE_BEITRAGSZAHLUNG_NW = 12,
        NETTOBEITRAGSVORGABE = 13,
        SUMME = 14,
        Sofortbeitragsrente = 15,
        ersteJahresrente = 17,
        Berechnungsbeitrag = 18,
        Dynamisch = 19,
        FESTE_BEITRAGSDYNAMIK = 21,
        Garantiebeitrag = 22,
        GarantierterBeitrag = 23,
        INVEST = 24,
        JAELAUF = 25,
        LAUFENDE_ZUAHLUNG_UND_ZZGL_EINMALBEITRAG = 26,
        NORMAL = 27,
        PLUS = 28,
        Reduziert = 29,
        S = 30,
        TargetPremium = 31,
        VARIANTE_ENDWERT = 32,
        ZahlungBisVertragsende = 33,
        ZahlungsdauerFestgelegt = 34,
        ZahlungsdauerVariabel = 35,
        ersteYearsRenteNeu = 36,
        fallend = 37,
        gleicheMonatsRenten = 38,
        konstant = 39,
        steigend = 40,

        // Further names for the values above, as the callers and saved files use them.
        EINMAL = EINMALBEITRAG,
        /// <summary>
        /// Einmalbeitrag and EINMALBEITRAG differ only in case and both give 1, so parsing either
        /// name ends at the same value with or without ignoreCase.
        /// </summary>
        Einmalbeitrag = EINMALBEITRAG,
        EINMALEINLAGE = EINMALBEITRAG,
        NUR_EINMALBEITRAG = EINMALBEITRAG,
        VARIANTE_EINMALBEITRAG = EINMALBEITRAG,
        Beides = EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG,
        EINMALUNDBEITRAG = EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG,
        MISCHVARIANTE = EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG,
        MONTLICH_UND_EINMALIG = EINMALBEITRAG_UND_LAUFENDE_EINZAHLUNG,
        BEITRAGSZAHLUNG = LAUFEND,
        NUR_MONATLICHE_BEITRAEGE = LAUFEND,
        Regelbeitrag = LAUFEND,
        Standard = LAUFEND,
        Sparphase = LAUFEND,
        VARIANTE_LAUFENDER_BEITRAG = LAUFEND
    }
}
