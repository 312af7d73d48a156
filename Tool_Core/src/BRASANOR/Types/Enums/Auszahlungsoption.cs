namespace Tool_Core.BRASANOR.Types.Enums {
    /// <summary>
    /// Payout option of the pension insurance; NOT_INITIALIZED while none is chosen.
    /// </summary>
    public enum Auszahlungsoption {
        NOT_INITIALIZED,
        FAKTOR_RISIKO
    }
}
