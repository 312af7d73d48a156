/*
 * Two-line chart contract: each BetragDatum list is passed together with its own line name, in
 * matching order.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartInflationLineChart {
        void setData(IListJN<BetragDatum> valuesLine1, IListJN<BetragDatum> valuesLine2, string nameLine1, string nameLine2);
    }
}
