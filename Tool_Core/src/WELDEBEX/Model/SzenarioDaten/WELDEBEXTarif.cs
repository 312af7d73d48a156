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
        HALLESCHE_MAS = 5,

        // The same tariffs under the names the tariff factors (WELDEBEXTarifValues) use.
        DALDERO_NK = 1,
        DALDERO_KS = 2,
        DALDERO_PRIMO_Z = 3,
        DALDERO_PRIMO_Z_PLUS = 4,
        DALDERO_MAS = 5
    }
}
