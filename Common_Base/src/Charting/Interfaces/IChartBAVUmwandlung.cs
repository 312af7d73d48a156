/*
 * Chart contract taking six decimals: net income and savings amounts before and after conversion,
 * paired by name, plus two totals.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartBAVUmwandlung {
        void setData(decimal nettoeinkommenNachAbzuegen_VorUmwandlung, decimal nettoeinkommenNachAbzuegen_NachUmwandlung, decimal sparleistungVLAbzugVorUmwandlung, decimal sparleistungVLAbzugNachUmwandlung, decimal gesamtsummeVorhandenerBeitragBAVMaximalFoerderbar, decimal gesamtsummeSparleistung);
    }
}
