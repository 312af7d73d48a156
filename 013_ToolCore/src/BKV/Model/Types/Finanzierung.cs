namespace Tool_Core.BKV.Model.Types {

    /**
     * Enum for the Finanzierung that is used in the model BKVVariante
     */
    public enum Finanzierung {
        /// <summary>
        /// Full financing or partial financing of the BKV variant.
        /// </summary>
        VOLLFINANZIERUNG,
        TEILFINANZIERUNG
    }
}
