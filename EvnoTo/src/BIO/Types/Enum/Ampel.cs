/*
 * Traffic-light status values from green through dark red, plus grey.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum Ampel
    {
        Gruen,
        Gelb,
        Rot,

        DunkelRot,

        Grau
    }
}
