namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Chooses whether saving years count as whole or fractional years.
    /// </summary>
    public enum SetzungAnsparjahre
    {
        GANZEANSPARJAHRE = 0,
        GEBROCHENEANSPARJAHRE = 1,
        VIA_BERECHNUNGSDATUM_BIS_CALC_RENTENBEGINN = 2,
        AUS_VORJAHR = 3,
        ANF = 4,
        Automatisch = 5,
        SETZUNGSANSPARJAHRE_ALSO_DIE_VERGANGENHEIT = 6,
        ann_dc = 7,
        AUS_ZEITDATEN_FUER_SCHNITTBERECHNUNG = 8,
        CONSTRAINT_0 = 9,
        IDENTISCH_AUF_BASIS_VORGABE = 10,
        KEINE = 11,
        PruefwertImAnsparmonat = 12,
        UEBER_ANSPARZEITPUNKT = 13,
        Von_Jahr_an = 14,

        // Further names for the values above, as the callers and saved files use them.
        ALLE_VOLLJAHRE = GANZEANSPARJAHRE
    }
}
