namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für netto Aufwand durch BAV; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBAVNettoaufwand : IChartBase
    {
    }
}
