namespace Tool_Core.UKR.Types.Enums {

    /**
     * for providing the renditevorschlag of the renditeVergleich to the user.
     * The Renditevorschlag are TAGESGELD, FESTGELD, STAATSANLEIHEN, RENTENFONDS, AKTIENFONDS
     */
    public enum Renditevorschlag {
        /// <summary>
        /// Savings products whose yields are offered as a default.
        /// </summary>
        TAGESGELD, FESTGELD, STAATSANLEIHEN, RENTENFONDS, AKTIENFONDS
    }
}
