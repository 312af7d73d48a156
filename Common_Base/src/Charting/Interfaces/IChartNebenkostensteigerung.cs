/*
 * Chart contract fed one BetragDatum list together with the text for its legend.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartNebenkostensteigerung {
        void setData(IListJN<BetragDatum> nebenkosten, string legendText);
    }
}
