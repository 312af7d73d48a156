namespace ZaldeNor.Vorsorgeaufwendungen {
    /// <summary>
    /// Calculation variants for deductible pension contributions.
    /// </summary>
    public enum VorsorgeBerechnungsvarianten {
        VARIANTE1, VARIANTE2, VARIANTEALT,

        // Further names for the values above, as the callers use them: without and with the
        // basic pension in the best-of check, and the basic pension taken once without a check.
        OHNE_BASISRENTE = VARIANTE1,
        OhneBasisrente = VARIANTE1,
        MIT_BASISRENTE = VARIANTE2,
        mitBasisrenten = VARIANTE2,
        MIT_BASISRENTE_NUR_EINMAL = VARIANTEALT,
        NurAktuelleBerechnung = VARIANTEALT
    }
}
