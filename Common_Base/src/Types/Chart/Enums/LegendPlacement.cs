namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Positionierung der Legende relativ zum Balken- oder Kreisdiagramm
    /// </summary>
    public enum LegendPlacement {
        /// <summary> Keine Legende </summary>
        NONE,
        /// <summary> Unterhalb des Diagramms </summary>
        BOTTOM,
        /// <summary> Rechts neben der des Diagramm </summary>
        RIGHT,
        /// <summary> Links neben der des Diagramm </summary>
        LEFT,
        /// <summary> Oberhalb des Diagramms </summary>
        TOP,
        /// <summary> Namen der Aufrufer für dieselben Plätze </summary>
        None = NONE,
        Bottom = BOTTOM,
        bottom = BOTTOM,
        BELOW = BOTTOM,
        Top = TOP,
        OUTSIDE_BUT_RIGHT_TOP = RIGHT,
        BETWEEN = RIGHT
    }
}
