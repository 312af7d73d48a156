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
        VORSCHLAG1, VORSCHLAG2, VORSCHLAG3
    }
}
