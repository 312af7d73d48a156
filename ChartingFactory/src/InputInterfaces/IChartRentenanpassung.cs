using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Rentenanpassung.
    /// </summary>
    public interface IChartRentenanpassung : IChartBase
    {
        /// <summary>
        /// Füllt die Daten für Rentenanpassung.
        /// </summary>
        /// <param name="listGRVWerte">key=Jahr, value.key=inflationsrate, value.value=rentenanpassung</param>
        void setData(IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> listGRVWerte);
    }
}
