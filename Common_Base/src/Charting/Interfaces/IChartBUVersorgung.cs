/*
 * Chart contract that receives three decimal amounts in a single setData call.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartBUVersorgung {
        void setData(decimal gewuenschtesBUEinkommen, decimal bestehendeBUVersorgung, decimal buLuecke);
    }
}
