namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Betriebliche Altersversorgung in Einzeldarstellung; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBAVSingle : IChartBase
    {
    }
}
