namespace Tool_Core.BKV.Service {

    /**
     * Using this Enum value as a parameter for getOutput(), allows the caller to define which output data set is returned
     */
    public enum BerechnungsTarget {
        /// <summary>
        /// Each target chooses its own result set from getOutput.
        /// </summary>
        NORMAL, NETTO, ESTG,

        // Further names for the values above, as the print (Tool_Print) uses them.
        BKV = NORMAL,
        NETTOLOHN = NETTO,
        PAUSCHAL = ESTG
    }
}
