/*
 * Lists the contribution views used for pension-related expenses, as consecutive integers from 0
 * to 20, plus aliases. The default is MIT_BEITRAG_BASISRENTE, which is 0.
 */
namespace Common_Base_Calc.Types.Enums
{
    public enum VorsorgeaufwendungenBeitraege
    {
        MIT_BEITRAG_BASISRENTE = 0,
        OHNE_BEITRAG_BASISRENTE = 1,
        MIT_SPARLEISTUNG_BASISRENTE = 2,
        OHNE_SPARLEISTUNG_BASISRENTE = 3,
        PRIVATE = 4,
        ALTEINKG = 5,
        BEITRAEGE_IST = 6,
        BEITRAEGE_MOEGLICH = 7,
        BEITRAG2036 = 8,
        ALLE = 9,
        BASISRENTE = 10,
        FgPlusArbG = 11,
        GESAMT = 12,
        KRANKENKASSENBEITRAEGE = 13,
        Kompakteingabe = 14,
        RUERUP = 15,
        Rentenversicherung = 16,
        SER = 17,
        VER = 18,
        ZUSAETZLICHE_SER_SPARLEISTUNG = 19,
        realerBEntlGBeitrag = 20,

        // Further names for the values above, as the callers and saved files use them.
        BEITRAEGE_PLUS_BASISRENTE = MIT_BEITRAG_BASISRENTE,
        MIT_BASISRENTABEITRAG = MIT_BEITRAG_BASISRENTE,
        Sparleistung = MIT_SPARLEISTUNG_BASISRENTE,
        ZUSAETZLICHE_SPARLEISTUNG = OHNE_SPARLEISTUNG_BASISRENTE,
        ZusaetzlicheSparbeitraege = OHNE_SPARLEISTUNG_BASISRENTE
    }
}
