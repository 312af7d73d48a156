namespace ZaldeNor.Vorsorgeaufwendungen {
    /// <summary>
    /// Calculation variants for deductible pension contributions.
    /// </summary>
    public enum VorsorgeBerechnungsvarianten {
        VARIANTE1, VARIANTE2, VARIANTEALT
    }
}
