/*
 * Fund profiles for GIR: chance, balance or defensive, with values 0 to 2.
 */
namespace EvnoTo.EBT.Model.Types
{
    #region Using Directives


    #endregion

    public enum FondtypGIR
    {
        CHANCE,
        BALANCE,
        DEFENSIV
    }
}
