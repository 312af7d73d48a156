/*
 * Cash-flow chart contract taking an Ansparphase list, a Leistungsphase list and a monthly-values
 * flag in one call.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAngespartesKapitalStackCashFlow {
        void setData(IListJN<Ansparphase> ansparphase, IListJN<Leistungsphase> leistungsphase, bool monatsWerte);
    }
}
