namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Grafikfarbe (Standardfarbe oder Schwarz-Weiß)
    /// </summary>
    public enum GraphicsColor {
        /// <summary> Die vordefinierte Chartfarbe </summary>
        FARBE,
        /// <summary> Schwarz-Weiß </summary>
        SCHWARZWEISS,
        /// <summary> Namen der Aufrufer für die vordefinierte Chartfarbe </summary>
        COLOR = FARBE,
        Color = FARBE,
        Colored = FARBE,
        Farbe = FARBE,
        Standard = FARBE,
        Reportformat = FARBE,
        SWCOLOR = FARBE,
        /// <summary> Namen der Aufrufer für Schwarz-Weiß </summary>
        SCHWARZ_WEISS = SCHWARZWEISS,
        Schwarzweiss = SCHWARZWEISS,
        Schwarz_Weiß = SCHWARZWEISS,
        BLACKWHITE = SCHWARZWEISS,
        BlackAndWhite = SCHWARZWEISS,
        Black_and_White = SCHWARZWEISS,
        BLACK = SCHWARZWEISS,
        Monochrom = SCHWARZWEISS,
        GRAYSCALE = SCHWARZWEISS
    }
}
