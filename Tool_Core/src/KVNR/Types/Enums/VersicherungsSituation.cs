namespace Tool_Core.KVNR.Types.Enums{

    /**
     * for providing the krankenversicherungart of the KrankenversicherungsNummer to the user.
     * The krankenversicherung are GKV, GKV_ZUSATZ, PKV
     */
    public enum VersicherungsSituation {
        /// <summary>
        /// GKV_ZUSATZ is statutory insurance with private extra cover.
        /// </summary>
        GKV, GKV_ZUSATZ, PKV,

        // Further names for the values above, as the callers use them.
        gkv_versichert = GKV,
        PFLICHTVERSICHERT = GKV,
        Rentenversicherung = GKV,
        SITUATION_0 = GKV,
        GPKV = GKV_ZUSATZ,
        privat_versichert_mit_zusätzlichem_gkv_anspruch = GKV_ZUSATZ,
        SITUATION_1 = GKV_ZUSATZ,
        privat_versichert = PKV,
        SITUATION_2 = PKV
    }
}
