namespace Tool_Core.FPR.Types.Enums {

    /**
     * for providing the renditevorgabe of the renditeVergleich to the user.
     * The Renditevorgabe are SPARPRODUKT and INDIVIDUELL
     */
    public enum Renditevorgabe {
        /// <summary>
        /// These match the UKR Renditevorgabe but are a separate type, so the two cannot be
        /// swapped.
        /// </summary>
        SPARPRODUKT, INDIVIDUELL,

        // Further names for the values above, as the callers use them.
        Berechnung = SPARPRODUKT,
        GESAMTRENDITE = SPARPRODUKT,
        Individuell = INDIVIDUELL,
        INDIVIDUELLE_RENDITEVORGABE = INDIVIDUELL
    }
}
