namespace Tool_Core.KVNR.Types.Enums {
    /// <summary>
    /// NONE means that no proposal has been chosen.
    /// </summary>
    public enum Vorschlag {
        NONE,
        ONE,
        TWO,

        // Further names for the values above, as the screens (Tool_UI) use them.
        KEIN_VORSCHLAG = NONE,
        VORSCHLAG_1 = ONE,
        VORSCHLAG_2 = TWO
    }
}
