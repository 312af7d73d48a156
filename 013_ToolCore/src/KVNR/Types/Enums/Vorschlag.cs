namespace Tool_Core.KVNR.Types.Enums {
    /// <summary>
    /// NONE means that no proposal has been chosen.
    /// </summary>
    public enum Vorschlag {
        NONE,
        ONE,
        TWO
    }
}
