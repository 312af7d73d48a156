namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Enum zur Kennzeichnung der Achse
    /// </summary>
    public enum EnumAxis {
        /// <summary> Achse A 3D od. X 2D </summary>
        AchseX,
        /// <summary> Achse B 3D od. Y 2D </summary>
        AchseY,
        /// <summary> 3D-Achse C </summary>
        AchseZ,
        /// <summary> Namen der Aufrufer für dieselben Achsen </summary>
        X = AchseX,
        Y = AchseY,
        Z = AchseZ,
        VerticalLeft = AchseY
    }
}
