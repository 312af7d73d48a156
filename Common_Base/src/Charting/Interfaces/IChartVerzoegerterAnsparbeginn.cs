/*
 * Chart contract taking two double values, unlike the decimal-based sibling chart interfaces.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartVerzoegerterAnsparbeginn {
        void setData(double heute, double spaeter);
    }
}
