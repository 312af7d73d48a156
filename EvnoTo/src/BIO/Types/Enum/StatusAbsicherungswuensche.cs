/*
 * Three-state answer for coverage wishes: yes, no, or not yet set.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum StatusAbsicherungswuensche
    {
        JA,
        NEIN,
        NICHTGESETZT
    }
}
