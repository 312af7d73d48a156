using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Beitragssätze KV/PV.
    /// </summary>
    public interface IChartBeitragssaetzeKVPV : IChartBase
    {
        /// <summary>
        /// Füllt die Daten für das GKV-Chart.
        /// </summary>
        /// <param name="listGKVValues">key=Jahr, value.key=PV, value.value=KV</param>
        void setData(IListJN <KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGKVValues);
    }
}
