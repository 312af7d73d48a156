/*
 * Stacked column chart contract taking three BetragDatum lists in one call, one list for each
 * named series.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartStackColumnErsparnisVERStack {
        void setData(IListJN<BetragDatum> listAltEinkG, IListJN<BetragDatum> listBEntlG , IListJN<BetragDatum> listBelastung);

    }
}
