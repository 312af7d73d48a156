using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Breakevenalter
{
    /// <summary>
    /// Inputs for the break-even age: birth and pension start year, the net contributions paid in
    /// and the yearly payout rows.
    /// </summary>
    public interface IInputBreakEvenAlter
    {
        int getGeburtsjahr();

        int getRentenbeginnjahr();

        decimal getNettoBeitraegeAlleJahre();

        IListJN<Leistungsphase> getLeistungsphase();
    }
}
