/*
 * Parameterless SetData contract, capitalised unlike most sibling setData methods in these
 * interfaces.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartBUWahrscheinlichkeit {
        void SetData();
    }
}
