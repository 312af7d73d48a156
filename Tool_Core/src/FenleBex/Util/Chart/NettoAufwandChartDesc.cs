namespace Tool_Core.FenleBex.Util.Chart
{
    using Common_Base_Calc.Types.Finance;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Collection.Interfaces;

    using Tool_Core.FenleBex.Model.SzenarioDaten;

    /// <summary>
    /// Adds SER-specific access to the subsidised pension path for the net-expense chart.
    /// </summary>
    public class NettoAufwandChartDesc : Common_Core.Util.Chart.NettoAufwandChartDesc
    {
        /// <summary>
        /// Requires the customer's scenario to be a FenleBexSzenario, otherwise the cast throws. The
        /// path is taken from the scenario, not from the argument.
        /// </summary>
        protected static VersorgungsWegRiester getVersorgungsWegRiester(VersorgungswegRente versorgungsweg, decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            return ((FenleBexSzenario)versorgungsweg.getKunde().getSzenario()).getVersorgungsWegRiester(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
        }
    }
}
