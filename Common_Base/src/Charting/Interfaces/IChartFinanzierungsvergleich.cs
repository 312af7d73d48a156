/*
 * Chart contract taking four decimal amounts and an isMehraufwand flag in a single setData call.
 */
namespace Common_Base.Charting.Interfaces
{
    public interface IChartFinanzierungsvergleich
    {
        void setData(decimal nettoaufwandAnnuitaet, decimal nettoaufwandFest, decimal minderaufwand, bool isMehraufwand, decimal darlehen);

    }
}
