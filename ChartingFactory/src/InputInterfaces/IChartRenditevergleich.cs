namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Renditevergleich; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartRenditevergleich : IChartBase
    {
    }
}
