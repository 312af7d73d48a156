namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Grafikdimension
    /// </summary>
    public enum ChartDimension {
        /// <summary> 2D-Grafik </summary>
        D2,
        /// <summary> 3D-Grafik </summary>
        D3,
        /// <summary> Namen der Aufrufer für 2D </summary>
        TWO = D2,
        TWO_DIMENSIONAL = D2
    }
}
