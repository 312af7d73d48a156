/*
 * Chart contract taking three BetragDatum lists, named for net income, tax and social insurance,
 * plus a monthly-values flag.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartVersorgungssituation {
        void setData(IListJN<BetragDatum> nettoversorgung, IListJN<BetragDatum> steuerbelastung, IListJN<BetragDatum> sozialversicherung, bool monatsWerte);
    }
}
