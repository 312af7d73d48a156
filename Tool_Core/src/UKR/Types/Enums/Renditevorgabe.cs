namespace Tool_Core.UKR.Types.Enums {

    /**
     * for providing the renditevorgabe of the renditeVergleich to the user.
     * The Renditevorgabe are SPARPRODUKT and INDIVIDUELL
     */
    public enum Renditevorgabe {
        /// <summary>
        /// INDIVIDUELL takes the pre-tax yield entered by the user; SPARPRODUKT takes it from a
        /// savings product.
        /// </summary>
        SPARPRODUKT, INDIVIDUELL,

        // Further names for the values above, as the callers use them.
        eingegeben = SPARPRODUKT,
        SparproduktNoetig = SPARPRODUKT,
        Individuell = INDIVIDUELL
    }
}
