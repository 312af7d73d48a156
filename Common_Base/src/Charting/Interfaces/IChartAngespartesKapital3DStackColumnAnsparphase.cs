/*
 * Stacked column chart contract fed an Ansparphase list, label texts and flags named for monthly
 * values, allowances and employer funding.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAngespartesKapital3DStackColumnAnsparphase {
        void setData(IListJN<Ansparphase> liste, bool monatsWerte, bool mitZulagen, IListJN<string> labelTexte, bool mitArbeitgeberfoerderung);
    }
}
