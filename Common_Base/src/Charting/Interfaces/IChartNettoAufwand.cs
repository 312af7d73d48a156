/*
 * Chart contract taking three percentage decimals and three display strings, named to match them,
 * in one setData call.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartNettoAufwand {
        void setData(decimal prozentProduktfoerderung, decimal prozentSteuerersparnisAlterseinkuenftegesetz, decimal prozentRealbeitrag, string strSteuerErsparnis, string strSteuerErsparnisAltEinkG, string strRealbeitrag);
    }
}
