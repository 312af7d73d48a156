/*
 * Pie chart contract fed only a list of IChartNettoRenditeAuswahlItem entries, with no further
 * options.
 */
using Common_Base.Types.Charting.Interfaces;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartPie3DAuswahl {
        void setData(IListJN<IChartNettoRenditeAuswahlItem> liste);
    }
}
