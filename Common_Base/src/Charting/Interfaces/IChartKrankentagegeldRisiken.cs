/*
 * Chart contract whose setData takes no arguments, so callers pass in no data.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartKrankentagegeldRisiken {
        void setData();
    }
}
