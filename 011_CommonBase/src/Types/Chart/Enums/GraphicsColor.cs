namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Grafikfarbe (Standardfarbe oder Schwarz-Weiß)
    /// </summary>
    public enum GraphicsColor {
        /// <summary> Die vordefinierte Chartfarbe </summary>
        FARBE,
        /// <summary> Schwarz-Weiß </summary>
        SCHWARZWEISS
    }
}
