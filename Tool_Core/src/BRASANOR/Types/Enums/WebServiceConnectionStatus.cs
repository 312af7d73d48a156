namespace Tool_Core.BRASANOR.Types.Enums {
    /// <summary>
    /// The outcome of the last web service call; only SUCCESS means that results can be read.
    /// </summary>
    public enum WebServiceConnectionStatus {
        SUCCESS,
        CONNECTION_FAILURE,
        TIMEOUT,
        // Set by the customer's local connector (BRASANOR_Core_CustSyraNor) before a calculation.
        Undefined
    };
}
