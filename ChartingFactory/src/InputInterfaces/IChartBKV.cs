namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Betriebliche Krankenversicherung; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBKV : IChartBase
    {
    }
}
