/*
 * Declares a single parameterless setChart call, so callers pass no data through it.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChart {
        void setChart();
    }
}
