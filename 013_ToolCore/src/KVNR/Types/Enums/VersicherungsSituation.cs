namespace Tool_Core.KVNR.Types.Enums{

    /**
     * for providing the krankenversicherungart of the KrankenversicherungsNummer to the user.
     * The krankenversicherung are GKV, GKV_ZUSATZ, PKV
     */
    public enum VersicherungsSituation {
        /// <summary>
        /// GKV_ZUSATZ is statutory insurance with private extra cover.
        /// </summary>
        GKV, GKV_ZUSATZ, PKV
    }
}
