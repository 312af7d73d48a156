/*
 * Four asset-situation levels, 0 to 3, named like the Vermoegenssituation1–4 prefixes in
 * EnumKriterium.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumVermoegenssituation
    {
        Vermoegenssituation1,
        Vermoegenssituation2,
        Vermoegenssituation3,
        Vermoegenssituation4,
    }
}
