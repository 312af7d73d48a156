namespace Tool_Core.VALNENO.Service {
    /**
     * Using this Enum value as a parameter for getOutput(), allows the caller to define which output data set is returned
     */ 
    public enum BerechnungsTarget {
        /// <summary>
        /// ANGEBOT chooses the offer data set; the three VORSCHLAG values choose the proposals.
        /// </summary>
        VORSCHLAG1, VORSCHLAG2, VORSCHLAG3, ANGEBOT
    }
}
