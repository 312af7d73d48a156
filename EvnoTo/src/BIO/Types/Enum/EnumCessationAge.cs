/*
 * Cessation ages where each value equals its age, so casting to int yields 55 through 67.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumCessationAge
    {
        CessationAge_55 = 55,
        CessationAge_60 = 60,
        CessationAge_62 = 62,
        CessationAge_65 = 65,
        CessationAge_67 = 67
    }
}
