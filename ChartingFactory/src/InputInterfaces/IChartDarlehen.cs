namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Darlehen; die Daten kommen als Data Table (setData).
    /// </summary>
    public interface IChartDarlehen : IChartBase
    {
    }
}
