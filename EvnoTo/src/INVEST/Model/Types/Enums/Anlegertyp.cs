/*
 * Investor types with explicit values: NONE is 0 and the others run from 1 to 3.
 */
namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

    public enum Anlegertyp
    {
        NONE = 0,

        SICHERHEITSORIENTIERT = 1,

        AUSGEWOGEN = 2,

        DYNAMISCH = 3
    }
}
