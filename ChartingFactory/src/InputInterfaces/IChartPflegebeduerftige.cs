namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Gesetzliche Pflegebedüftige.
    /// </summary>
    public interface IChartPflegebeduerftige : IChartBase
    {
        /// <param name="pflegestufe1">Pflegestufe 1</param>
        /// <param name="pflegestufe2">Pflegestufe 2, Pflegestufe 3</param>
        /// <param name="pflegestufe3">Pflegestufe 2a, Pflegestufe 1a, Pflegestufe 2b, Pflegestufe 1b</param>
        void setData(int pflegestufe1, int pflegestufe2, int pflegestufe3);
    }
}
