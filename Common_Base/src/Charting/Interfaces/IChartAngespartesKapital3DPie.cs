/*
 * Pie chart contract fed by one setData call with percentage shares, label texts, an employer
 * funding amount and two flags, mitArbeitgeberfoerderung and showZinsen.
 */
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAngespartesKapital3DPie {
        void setData(decimal nettoBeitragProzent, decimal zinsenProzent, decimal steuerErsparnisProzent, decimal sonstigeFoerderung, IListJN<string> labelTexte, decimal arbeitgeberfoerderung, bool mitArbeitgeberfoerderung, bool showZinsen);
    }
}
