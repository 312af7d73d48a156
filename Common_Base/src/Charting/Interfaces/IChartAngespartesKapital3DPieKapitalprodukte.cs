/*
 * Chart contract taking two decimals through SetData, with a capital S unlike most sibling setData
 * methods.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartAngespartesKapital3DPieKapitalprodukte {
        void SetData(decimal ertragnachsteuern, decimal geleisteteBeitraege);
    }
}
