/*
 * Chooses whether values are shown as absolute amounts or as percentages.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum DisplayModeBOPT
    {
        Absolute,
        Percentage
    }
}
