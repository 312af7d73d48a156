/*
 * Earner roles within a household: main, equal, or the partner as main earner.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumVerdienstsituation
    {
        Hauptverdiener,
        Gleichverdiener,
        PartnerHauptverdiener
    }
}
