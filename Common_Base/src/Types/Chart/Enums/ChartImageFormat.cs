namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Bildformat
    /// </summary>
    public enum ChartImageFormat {
        /// <summary> JPG </summary>
        JPG,
        /// <summary> GIF </summary>
        GIF,
        /// <summary> PNG </summary>
        PNG
    }
}
