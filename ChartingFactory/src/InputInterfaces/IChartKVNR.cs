namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für KV/PV-Nachweis; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartKVNR : IChartBase
    {
    }
}
