namespace Tool_Core.BKV.Model.Types {

    /**
     * Enum for the Finanzierung that is used in the model BKVVariante
     */
    public enum Finanzierung {
        /// <summary>
        /// Full financing or partial financing of the BKV variant.
        /// </summary>
        VOLLFINANZIERUNG,
        TEILFINANZIERUNG,

        // Further names of full financing, as the callers use them: the employer bears the whole
        // premium and the employee nothing.
        VOLL = VOLLFINANZIERUNG,
        Eigenanteil = VOLLFINANZIERUNG,
        Einzelentgeltumwandlung = VOLLFINANZIERUNG
    }
}
