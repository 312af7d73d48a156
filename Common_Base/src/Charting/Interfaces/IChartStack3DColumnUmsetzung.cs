/*
 * Stacked 3D column chart contract fed VersorgungsLueckeNachUmsetzung rows plus a monthly-values
 * flag and a capital flag.
 */
using Common_Base.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartStack3DColumnUmsetzung {
        void setData(IListJN<VersorgungsLueckeNachUmsetzung> versorgungslueckeTabelle, bool monatsWerte, bool showKapital);
    }
}
