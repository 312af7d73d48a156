/*
 * Read-only input for the break-even calculation: birth date, benefit phases, net contributions
 * and pension start year.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
namespace Tool_Core.UKR.Model.Adapter.BreakEven {
    public interface IInputBreakEven {
        DateTimeJN getGeburtsdatum();
        IListJN<Leistungsphase> getLeistungsphase();
        decimal getNettoBeitraege();
        int getRentenbeginnJahr();
    }
}
