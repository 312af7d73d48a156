using System.Data;

namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Kernelement KV.
    /// </summary>
    public interface IChartALVOVIA : IChartBase
    {
        /// <summary>
        /// Datentabelle mit Performancewerten.
        /// </summary>
        /// <param name="hatBESTTarif1">Wenn true, markiert den ersten Tarif der Datatable als "Bester Tarif".</param>
        void setData(DataTable dt, bool hatBESTTarif1);
    }
}
