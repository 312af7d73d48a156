namespace Tool_Core.KVNR.Types.Enums {

    /// <summary>
    /// AKTUELL is the present state; the two proposals are compared against it.
    /// </summary>
    public enum AuswahlSituation {
        AKTUELL,
        VORSCHLAG1,
        VORSCHLAG2,

        // Further names for the values above, as the callers use them (the index of the situation).
        AKTUELLE = AKTUELL,
        SITUATION_0 = AKTUELL,
        SITUATION_1 = VORSCHLAG1,
        SITUATION_2 = VORSCHLAG2
    }
}
