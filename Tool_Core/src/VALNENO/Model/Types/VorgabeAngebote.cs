namespace Tool_Core.VALNENO.Model.Types {

    /**
     * for providing the VorgabeAngebote to the user.
     * The Vorschaege are created by defined parameters in
     * Szenariodaten.Mitarbeitervorgaben
     */
    public enum VorgabeAngebote {
        /// <summary>
        /// Each proposal goes with its own V1 to V3 values on the employee.
        /// </summary>
        VORSCHLAG1, VORSCHLAG2, VORSCHLAG3,

        // Further names for the values above, as the callers (Tool_UI, DrateMex, EvnoTo) use them.
        V1 = VORSCHLAG1, V2 = VORSCHLAG2, V3 = VORSCHLAG3,
        Vorschlag1 = VORSCHLAG1, Vorschlag2 = VORSCHLAG2, Vorschlag3 = VORSCHLAG3,
        VORGABE120 = VORSCHLAG1, VORGABE180 = VORSCHLAG2, VORGABE240 = VORSCHLAG3
    }
}
