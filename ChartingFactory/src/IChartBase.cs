using System.Data;

namespace ChartingFactory.Interfaces
{
    /// <summary>
    /// Basisinterface für Charts.
    /// </summary>
    public interface IChartBase
    {
        /// <summary>
        /// X-Position im Bild-Koordinatensystem.
        /// </summary>
        void setX(int x);

        /// <summary>
        /// Y-Position im Bild-Koordinatensystem.
        /// </summary>
        void setY(int x);

        /// <summary>
        /// Breite im Bild-Koordinatensystem.
        /// </summary>
        void setWidth(int x);

        /// <summary>
        /// Höhe im Bild-Koordinatensystem.
        /// </summary>
        void setHeight(int x);

        /// <summary>
        /// Daten für das Chart als Data Table.
        /// </summary>
        void setData(DataTable dt);

        /// <summary>
        /// Erstellt das Chart.
        /// </summary>
        void setChart();

        /// <summary>
        /// Gibt nach erfolgreicher Erstellung des Charts ein Bytearray zurück, 
        /// welches das gerenderte Chart mit der entsprechenden Bildgröße enthält.
        /// </summary>
        /// <param name="multicolored">true für alle Wettenreihen auf einer farbigen Darstellung, false für einfarbigen Darstellung</param>
        byte[] getImage(bool multicolored);
    }
}
