namespace Tool_Core.WELDEBEX.Model.SzenarioDaten {
    public enum Situation {
        /// <summary>
        /// These are the situations the WELDEBEX scenario can be worked out for.
        /// </summary>
        AktuelleSituation,
        AktuelleSituationMitVorauszahlung,
        FolgejahreOhneKV
    }
}
