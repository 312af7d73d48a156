namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Variants with or without basic pension contribution or saving amount.
    /// </summary>
    public enum VorsorgeaufwendungenBeitraege
    {
        MIT_BEITRAG_BASISRENTE = 0,
        OHNE_BEITRAG_BASISRENTE = 1,
        MIT_SPARLEISTUNG_BASISRENTE = 2,
        OHNE_SPARLEISTUNG_BASISRENTE = 3
    }
}
