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
        BKV4
    }
}
