/*
 * Chart contract taking a caption string and a list of ZusatzInfoPieChartData entries in one call.
 */
using Common_Base.Types.Charting;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.Interfaces {
    public interface IChartChartDetailInfo {
        void setData(string chartCaption, IListJN<ZusatzInfoPieChartData> piechartdata);
    }
}
