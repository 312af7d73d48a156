/*
 * Care levels; only PflegeStufeI is defined, and its value is 0.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumPflegestufe
    {
        PflegeStufeI
    }
}
