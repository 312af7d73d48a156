using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ChartingFactory.Interfaces
{
    /// <summary>
    /// Interface für Inflation.
    /// </summary>
    public interface IChartInflation : IChartBase
    {
        /// <summary>
        /// Füllt die Daten für Inflation.
        /// </summary>
        /// <param name="werte">key=Jahr, value=Wert</param>
        /// <param name="durchschnitt">key=Jahr, value=Durchschnitt</param>
        void setData(IListJN<KeyValuePairJN<int, decimal>> werte, IListJN<KeyValuePairJN<int, decimal>> durchschnitt);
    }
}
