/*
 * Read-only input for the yield calculation: saving phases and a capital amount.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
namespace Tool_Core.UKR.Model.Adapter.Rendite {
    public interface IInputRendite {
        IListJN<Ansparphase> getAnsparphase();
        decimal getKapital();
    }
}
