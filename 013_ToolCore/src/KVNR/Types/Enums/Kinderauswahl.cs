namespace Tool_Core.KVNR.Types.Enums {

    public enum Kinderauswahl {
        /// <summary>
        /// With children or without children; this takes part in the KVNR calculation.
        /// </summary>
        MITKINDER, OHNEKINDER
    }
}
