using Common_Base.Types.Chart;

namespace Common_Base.Charts.Interfaces {

    /// <summary>
    /// Interface fuer den Aufbau von Balken- und Kreisdiagrammen
    /// </summary>
    public interface IChartService {

        #region Balkendiagramm

        #region Erstellung eines Objekts vom Typ Barchart
        /// <summary>
        /// Erstellung eines Balkendiagramms
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Balkendiagrammobjekt</returns>
        object getBarChart(ChartDescriptionBar chartDescription);
        #endregion Erstellung eines Objekts vom Typ Barchart

        #region Erstellung eines Bildes vom Typ Barchart
        /// <summary>
        /// Erstellung eines Balkendiagramms als Bild (od. Byte-Array)
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Balkendiagrammobjekt als Bild bzw. Byte-Array</returns>
        byte[] getBarChartImg(ChartDescriptionBar chartDescription);
        #endregion Erstellung eines Bildes vom Typ Barchart

        #endregion Balkendiagramm

        #region Gestapeltes Balkendiagramm

        #region Erstellung eines Objekts vom Typ StackedBarChart
        /// <summary>
        /// Erstellung eines gestapelten Balkendiagramms
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Gestapeltes Balkendiagrammobjekt</returns>
        object getStackedBarChart(ChartDescriptionBar chartDescription);
        #endregion Erstellung eines Objekts vom Typ StackedBarChart

        #region Erstellung eines Bildes vom Typ StackedBarchart
        /// <summary>
        /// Erstellung eines gestapelten Balkendiagramms als Bild (od. Byte-Array)
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Gestapeltes Balkendiagrammobjekt als Bild bzw. Byte-Array</returns>
        byte[] getStackedBarChartImg(ChartDescriptionBar chartDescription);
        #endregion Erstellung eines Bildes vom Typ StackedBarchart

        #endregion Gestapeltes Balkendiagramm

        #region kombiniertes Balkendiagramm

        #region Erstellung eines Objekts vom Typ BarChart (Säulendiagramm)
        /// <summary>
        /// Erstellung eines kombinierten Balkendiagramms
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Kombiniertes Balkendiagrammobjekt</returns>
        object getBarLineChart(ChartDescriptionBarLine chartDescription);
        #endregion Erstellung eines Objekts vom Typ BarChart (Säulendiagramm)

        #region Erstellung eines Bildes vom Typ BarChart (Säulendiagramm)
        /// <summary>
        /// Erstellung eines kombinierten Balkendiagramms als Bild (od. Byte-Array)
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Kombiniertes Balkendiagrammobjekt als Bild bzw. Byte-Array</returns>
        byte[] getBarLineChartImg(ChartDescriptionBarLine chartDescription);
        #endregion Erstellung eines Bildes vom Typ BarChart (Säulendiagramm)

        #endregion kombiniertes Balkendiagramm

        #region Kreisdiagramm
        /// <summary>
        /// Erstellung eines Kreisdiagramms (2D od. 3D)
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Kreisdiagrammobjekt</returns>
        object getPieChart(ChartDescriptionPie chartDescription);

        /// <summary>
        /// Erstellung eines Kreisdiagramms (2D od. 3D) als Bild (od. Byte-Array)
        /// </summary>
        /// <param name="chartDescription">Grafikbeschreibungsobjekt</param>
        /// <returns>Kreisdiagrammobjekt als Bild bzw. Byte-Array</returns>
        byte[] getPieChartImg(ChartDescriptionPie chartDescription);
        #endregion Kreisdiagramm
    }
}
