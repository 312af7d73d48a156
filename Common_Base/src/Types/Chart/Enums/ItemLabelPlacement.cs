namespace Common_Base.Types.Chart.Enums {
    /// <summary>
    /// Positionierung der Labels in gestapelten Balkendiagrammen
    /// </summary>
    public enum ItemLabelPlacement {
        /// <summary> Label oben und mittig </summary>
        TOP_CENTER,
        /// <summary> Label rechts und zentriert </summary>
        RIGHT_CENTER
    }
}
