namespace Tool_Core.VALNENO.Service {
    /**
     * Using this Enum value as a parameter for getOutput(), allows the caller to define which output data set is returned
     */ 
    public enum BerechnungsTarget {
        /// <summary>
        /// ANGEBOT chooses the offer data set; the three VORSCHLAG values choose the proposals.
        /// </summary>
        VORSCHLAG1, VORSCHLAG2, VORSCHLAG3, ANGEBOT,

        // Further names for the values above, as the callers use them (same order).
        V1 = VORSCHLAG1, V2 = VORSCHLAG2, V3 = VORSCHLAG3,
        GGFVORSCHLAG1 = VORSCHLAG1, GGFVORSCHLAG2 = VORSCHLAG2, RECHENVORSCHLAG = VORSCHLAG3, ANFRAGE = ANGEBOT,
        BERECHNUNG_NORM = VORSCHLAG1, BERECHNUNG_BIS1000 = VORSCHLAG2, BERECHNUNG_OVER1000 = VORSCHLAG3, BERECHNUNG_OVERLIMIT = ANGEBOT
    }
}
