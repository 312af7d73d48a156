namespace Tool_Core.ELLEREL.Types {
    public enum Beitragsvorgabe {
        /// <summary>
        /// The first two make the contribution follow from the calculation; the two Individueller
        /// values take a gross or net amount entered by the user.
        /// </summary>
        NoetigerSparbeitrag,
        MaximalerSparbeitrag,
        IndividuellerBruttobeitrag,
        IndividuellerNettobeitrag,

        // The needed contribution under the name the calculation (ELLERELDaten) uses.
        DurchschnittsberechnungNach2025 = NoetigerSparbeitrag,

        // An entered euro amount under the name the print (Tool_Print) uses.
        EURO = IndividuellerBruttobeitrag
    }
}
