namespace Tool_Core.BKV.Model.Types {

    /**
     * Enum for the Firmenlogo that is used in the model BKVVariante and also to determine which PDF Template to load
     */
    public enum Firmenlogo {
        /// <summary>
        /// This value also decides which PDF template is loaded, so a new member needs a matching
        /// template.
        /// </summary>
        KEINLOGO,
        UKVLOGO,
        VKBLOGO
    }
}
