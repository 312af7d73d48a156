/*
 * Product lines one to four plus an AST FKP line, with values 0 to 4.
 */
namespace EvnoTo.Model.Types.Enums
{
    #region Using Directives


    #endregion

    public enum Produktlinie
    {
        PRODUKTLINIE1,

        PRODUKTLINIE2,

        PRODUKTLINIE3,

        PRODUKTLINIE4,

		PRODUKTLINIE_AST_FKP
    }
}
