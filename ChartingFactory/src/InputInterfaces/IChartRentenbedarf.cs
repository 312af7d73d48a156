using EvraRia.Util;

namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Rentenbedarf.
    /// </summary>
    public interface IChartRentenbedarf : IChartBase
    {
        /// <summary>
        /// Füllt die Daten für Rentenbedarf.
        /// </summary>
        /// <param name="jahresNettoeinkommen">Jahresnettoeinkommen</param>
        /// <param name="rentenbedarfHeuteProJahr">Bedarf in Rente (heute)</param>
        /// <param name="getRentenbedarfZuRentenbeginnProJahr">Bedarf in Rente (mit Inflation bis zum Rentenbeginn)</param>
        /// <param name="aktuellesDatum">Aktuelles Datum</param>
        /// <param name="rentenbeginnJahr">Rentenbeginnjahr</param>
        void setData(decimal jahresNettoeinkommen, decimal rentenbedarfHeuteProJahr, decimal getRentenbedarfZuRentenbeginnProJahr, DateTimeJN aktuellesDatum, int rentenbeginnJahr);
    }
}
