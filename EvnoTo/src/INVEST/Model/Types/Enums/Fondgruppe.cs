/*
 * Fund groups numbered 0 to 6, from UWP funds through sustainable equity funds.
 */
namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    public enum Fondgruppe
    {
        UWPFUNDS,

        MONEYMARKETFUNDS,

        PENSIONFUNDS,

        BALANCEDFUNDS,

        INDEXFUNDS,

        EQUITYFUNDS,

        EQUITYFUNDSSUSTAIN
    }
}
