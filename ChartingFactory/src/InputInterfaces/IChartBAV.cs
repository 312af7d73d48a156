namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Betriebliche Altersversorgung; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBAV : IChartBase
    {
    }
}
