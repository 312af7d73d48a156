namespace Tool_Core.KVNR.Types.Enums {

    /// <summary>
    /// AKTUELL is the present state; the two proposals are compared against it.
    /// </summary>
    public enum AuswahlSituation {
        AKTUELL,
        VORSCHLAG1,
        VORSCHLAG2
    }
}
