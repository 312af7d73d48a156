namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Winkel zur der Darstellung der Labels der X-Achse
    /// </summary>
    public enum LabelsDegree {
        /// <summary> 0 Grad </summary>
        DEG_0,
        /// <summary> 45 Grad </summary>
        DEG_45,
        /// <summary> 90 Grad </summary>
        DEG_90
    }
}
