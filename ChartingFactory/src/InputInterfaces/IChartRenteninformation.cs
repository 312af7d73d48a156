namespace ChartingFactory.Interfaces.InputInterfaces
{
    /// <summary>
    /// Interface für Renteninformation.
    /// </summary>
    public interface IChartRenteninformation : IChartBase
    {
        /// <param name="rente">Rente bei Rentenbeginn, max 7 Ergänzungen.</param>
        /// <param name="renteNachAbzuegen">Rente nach Abzug von KVPV und Steuern, max 7 Ergänzungen.</param>
        /// <param name="inflation">Rentenkaufkraft auf heute bezogen (Faktor), max 7 Ergänzungen.</param>
        /// <param name="argbInflation">Rentenkaufkraft auf heute bezogen (Faktor), max 7 Ergänzungen.</param>
        void setData(decimal rente, decimal renteNachAbzuegen, decimal kvpv, decimal steuer, decimal inflation, int[] argbRente, int[] argbRenteNachAbzuegen, int[] argbKVPV, int[] argbSteuer, int[] argbInflation);
    }
}
