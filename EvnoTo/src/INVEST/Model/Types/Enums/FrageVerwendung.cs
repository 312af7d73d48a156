/*
 * Marks whether a question applies to APM, to EFA, or to both.
 */
namespace EvnoTo.INVEST.Model.Types.Enums
{
    #region Using Directives


    #endregion

	public enum FrageVerwendung
	{
		APM,

		EFA,

        BEIDE 
	}
}
