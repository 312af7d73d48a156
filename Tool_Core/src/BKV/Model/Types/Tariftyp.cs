namespace Tool_Core.BKV.Model.Types {

    /**
     * Enum for the Tariftyp that is used in the model BKVVariante
     */
    public enum Tariftyp {
        /// <summary>
        /// The tariff types that a BKV variant can use.
        /// </summary>
        BKVPro,
        BKV1,
        BKV2,
        BKV3,
        BKV4,

        // The tariff names the print (Tool_Print) uses.
        CHECK = BKVPro,
        START = BKV1,
        BASIS = BKV2,
        COMFORT = BKV3,
        PREMIUM = BKV4
    }
}
