/*
 * Chart contract that receives four decimal amounts in a single setData call.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartAbsicherungsbedarf {
        void setData(decimal hibliBedarf, decimal rentenhoeheWitwenrente, decimal rentenhoeheHalbwaisenrente, decimal hibliLuecke);
    }
}
