namespace Tool_Core.ELLEREL.Types {
    public enum Beitragsvorgabe {
        /// <summary>
        /// The first two make the contribution follow from the calculation; the two Individueller
        /// values take a gross or net amount entered by the user.
        /// </summary>
        NoetigerSparbeitrag,
        MaximalerSparbeitrag,
        IndividuellerBruttobeitrag,
        IndividuellerNettobeitrag
    }
}
