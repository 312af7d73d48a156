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
        DEG_90,
        /// <summary> 180 Grad </summary>
        ONE_EIGHTY,
        /// <summary> Namen der Aufrufer für dieselben Winkel </summary>
        ZERO = DEG_0,
        DIAGONAL = DEG_45,
        Label_45_Degree = DEG_45,
        DEGREE_045 = DEG_45,
        VERTICAL = DEG_90,
        _90 = DEG_90
    }
}
