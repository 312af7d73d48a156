namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Betriebliche Krankenversicherung Detaildiagramm; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBKVDetail : IChartBase
    {
    }
}
