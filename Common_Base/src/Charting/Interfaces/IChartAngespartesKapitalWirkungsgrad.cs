/*
 * Chart contract that receives two decimal values in a single setData call.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartAngespartesKapitalWirkungsgrad {
        void setData(decimal wirkungsgrad, decimal summebarwertnettobeitrag);
    }
}
