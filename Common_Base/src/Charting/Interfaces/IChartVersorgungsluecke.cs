/*
 * Chart contract taking two BetragDatum lists and a monthly-values flag in a single setData call.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartVersorgungsluecke {
        void setData(IListJN<BetragDatum> versorgungsLueckeImAlter, IListJN<BetragDatum> versorgungsluecke, bool monatsWerte);
    }
}
