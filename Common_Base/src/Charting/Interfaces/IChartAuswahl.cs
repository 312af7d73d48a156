/*
 * Chart contract fed IChartNettoRenditeAuswahlItem entries, a custom-colour flag and a
 * Produktvergleichsauswahl value in one setData call.
 */
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartAuswahl {
        void setData(IListJN<IChartNettoRenditeAuswahlItem> liste, bool useCustomColor , Produktvergleichsauswahl produktauswahl);
    }
}
