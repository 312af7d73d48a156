namespace Tool_Core.WELDEBEX.Model.SzenarioDaten {
    public enum WELDEBEXTarif {
        /// <summary>
        /// The numbers are set explicitly, so stored values stay the same if members are moved; do
        /// not renumber them.
        /// </summary>
        INDIVIDUEL = 0,
        HALLESCHE_NK = 1,
        HALLESCHE_KS = 2,
        HALLESCHE_PRIMO_Z = 3,
        HALLESCHE_PRIMO_Z_PLUS = 4,
        HALLESCHE_MAS = 5
    }
}
