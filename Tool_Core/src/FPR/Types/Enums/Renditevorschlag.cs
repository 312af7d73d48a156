namespace Tool_Core.FPR.Types.Enums {

    /**
     * for providing the renditevorschlag of the renditeVergleich to the user.
     * The Renditevorschlag are TAGESGELD, FESTGELD, STAATSANLEIHEN, RENTENFONDS, AKTIENFONDS
     */
    public enum Renditevorschlag {
        /// <summary>
        /// These match the UKR Renditevorschlag but are a separate type, so the two cannot be
        /// swapped.
        /// </summary>
        TAGESGELD, FESTGELD, STAATSANLEIHEN, RENTENFONDS, AKTIENFONDS
    }
}
