namespace Tool_Core.KVNR.Types.Enums {

    public enum Kinderauswahl {
        /// <summary>
        /// With children or without children; this takes part in the KVNR calculation.
        /// </summary>
        MITKINDER, OHNEKINDER,

        // Further names for the values above, as the callers use them.
        A = MITKINDER,
        JA = MITKINDER,
        MIT_KINDER = MITKINDER,
        MITKINDEROPTION = MITKINDER,
        PKV = MITKINDER,
        OHNE_KINDER = OHNEKINDER
    }
}
