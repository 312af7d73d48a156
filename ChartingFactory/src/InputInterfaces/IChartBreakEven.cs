namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Break Even Deckungslücke; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartBreakEven : IChartBase
    {
    }
}
