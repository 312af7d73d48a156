/*
 * Chart contract taking eight decimals: three benefit levels, two existing coverages and three
 * gaps, grouped in that order by parameter name.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartVersorgungsbedarf {
        void setData(decimal rentenhoeheteilweiseBU, decimal teilweiseErwerbsminderungsrente, decimal volleErwerbsminderungsrente, decimal bestehendeAbsicherungBU, decimal bestehendeAbsicherungEU, decimal lueckeBU, decimal lueckeTeilweiseEU, decimal lueckeVolleEU);
    }
}
