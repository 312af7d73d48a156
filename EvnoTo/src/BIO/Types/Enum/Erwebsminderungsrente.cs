/*
 * Partial or full reduced-earnings pension; the member names are lowercase.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum Erwebsminderungsrente
    {
        teilweise, 
        volle
    }
}
